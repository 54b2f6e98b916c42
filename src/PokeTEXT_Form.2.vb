Partial Public Class PokeTEXT_Form
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------------
	'ファイルを選択した時に参照先を表示（ファイル選択.FileOkイベント）
	'-----------------------------------------------------------------------------------
	Private Sub ファイル選択_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ファイル選択.FileOk
		'参照先のファイルを表示する。
		参照ファイル名表示.Text = ファイル選択.FileName
	End Sub
	
	'-----------------------------------------------------------------------------------
	'フォームを閉じる時に処理中ならエラーを返す（PokeTEXT_Form.FormClosingイベント）
	'-----------------------------------------------------------------------------------
	Private Sub PokeTEXT_Form_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		'処理中ならエラーメッセージを表示させて処理を中断させる。
		If 実行.Text = "中止" Then
			' The run toggle's caption reads "中止" only while a conversion is running, so closing
			' is refused until the user stops it.
			MessageBox.Show(Me, "プログラムを終了する時は処理を中止してから終了してください。", "終了エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
			' Cancelling the event keeps the form open and leaves the running conversion
			' undisturbed.
			e.Cancel = True
		Else
			' Clearing Cancel explicitly lets the form close whenever no conversion is running,
			' even if the event arrived with Cancel already set, for example by a control that
			' failed validation.
			e.Cancel = False
		End If
	End Sub
	
	'-----------------------------------------------------------------------------------
	'フォームがロードされた時に処理（PokeTEXT_Form_Loadイベント）
	'-----------------------------------------------------------------------------------
	Private Sub PokeTEXT_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		'タイトルにバージョンを挿入
		Me.Text = "PokeTEXT - Ver." & My.Application.Info.Version.ToString
	End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The order matters here: the form's own component container is released first, and the
        ' base Form then tears down its controls and window handle.
        Try
            ' disposing is True only for an explicit Dispose call, so managed components are left
            ' alone when the call comes from finalization; components stays Nothing if the form is
            ' disposed before InitializeComponent creates the container.
            If disposing AndAlso components IsNot Nothing Then
                ' The container owns the tooltip 補足, so disposing it also releases the tooltip.
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is still disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        参照 = New System.Windows.Forms.Button()
        処理進行状況 = New System.Windows.Forms.ProgressBar()
        参照ファイル名表示 = New System.Windows.Forms.TextBox()
        ファイル選択 = New System.Windows.Forms.OpenFileDialog()
        参照ファイルLabel = New System.Windows.Forms.Label()
        経過表示Label = New System.Windows.Forms.Label()
        実行 = New System.Windows.Forms.CheckBox()
        文字コード選択ComboBox = New System.Windows.Forms.ComboBox()
        文字コード選択Label = New System.Windows.Forms.Label()
        アドレスありCheckBox = New System.Windows.Forms.CheckBox()
        十六進データありCheckBox = New System.Windows.Forms.CheckBox()
        出力オプションGroupBox = New System.Windows.Forms.GroupBox()
        アドレス化表示CheckBox = New System.Windows.Forms.CheckBox()
        蓄積データ出力NumericUpDown = New System.Windows.Forms.NumericUpDown()
        蓄積データ出力Label = New System.Windows.Forms.Label()
        Me.補足 = New System.Windows.Forms.ToolTip(Me.components)
        Wait間隔NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Wait時間NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Wait間隔Label = New System.Windows.Forms.Label()
        Wait時間Label = New System.Windows.Forms.Label()
        出力オプションGroupBox.SuspendLayout()
        CType(蓄積データ出力NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Wait間隔NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Wait時間NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '参照
        '
        Me.参照.Location = New System.Drawing.Point(512, 113)
        Me.参照.Name = "参照"
        Me.参照.Size = New System.Drawing.Size(110, 28)
        Me.参照.TabIndex = 9
        Me.参照.Text = "参照"
        Me.補足.SetToolTip(Me.参照, "変換するDMPファイルを選択します。")
        Me.参照.UseVisualStyleBackColor = True
        '
        '処理進行状況
        '
        Me.処理進行状況.Location = New System.Drawing.Point(98, 147)
        Me.処理進行状況.Name = "処理進行状況"
        Me.処理進行状況.Size = New System.Drawing.Size(408, 28)
        Me.処理進行状況.TabIndex = 11
        '
        '参照ファイル名表示
        '
        Me.参照ファイル名表示.Location = New System.Drawing.Point(98, 118)
        Me.参照ファイル名表示.Name = "参照ファイル名表示"
        Me.参照ファイル名表示.ReadOnly = True
        Me.参照ファイル名表示.Size = New System.Drawing.Size(408, 19)
        Me.参照ファイル名表示.TabIndex = 8
        '
        'ファイル選択
        '
        Me.ファイル選択.DefaultExt = "dmp"
        Me.ファイル選択.Filter = "ダンプファイル|*.DMP"
        '
        '参照ファイルLabel
        '
        Me.参照ファイルLabel.AutoSize = True
        Me.参照ファイルLabel.Location = New System.Drawing.Point(29, 121)
        Me.参照ファイルLabel.Name = "参照ファイルLabel"
        Me.参照ファイルLabel.Size = New System.Drawing.Size(63, 12)
        Me.参照ファイルLabel.TabIndex = 7
        Me.参照ファイルLabel.Text = "参照ファイル"
        '
        '経過表示Label
        '
        Me.経過表示Label.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.経過表示Label.Location = New System.Drawing.Point(63, 155)
        Me.経過表示Label.Name = "経過表示Label"
        Me.経過表示Label.Size = New System.Drawing.Size(29, 12)
        Me.経過表示Label.TabIndex = 10
        Me.経過表示Label.Text = "0%"
        Me.経過表示Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '実行
        '
        Me.実行.Appearance = System.Windows.Forms.Appearance.Button
        Me.実行.Location = New System.Drawing.Point(512, 147)
        Me.実行.Name = "実行"
        Me.実行.Size = New System.Drawing.Size(110, 28)
        Me.実行.TabIndex = 12
        Me.実行.Text = "実行"
        Me.実行.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.補足.SetToolTip(Me.実行, "文字コード選択で変換したい作品を選び、変換するDMPファイルを参照した後、「実行」の" & _
        "ボタンを押してください。")
        Me.実行.UseVisualStyleBackColor = True
        '
        '文字コード選択ComboBox
        '
        Me.文字コード選択ComboBox.FormattingEnabled = True
        Me.文字コード選択ComboBox.Items.AddRange(New Object() {"パワプロクンポケット", "パワプロクンポケット2", "パワプロクンポケット3", "パワプロクンポケット4", "パワプロクンポケット5", "パワプロクンポケット6", "パワプロクンポケット1･2", "パワプロクンポケット7", "パワポケ甲子園", "パワプロクンポケット8", "パワポケダッシュ", "あつまれ!パワプロクンのDS甲子園", "パワプロクンポケット9", "パワプロクンポケット10", "パワプロクンポケット11", "パワプロクンポケット12", "パワプロクンポケット13", "パワプロクンポケット14"})
        Me.文字コード選択ComboBox.Location = New System.Drawing.Point(98, 92)
        Me.文字コード選択ComboBox.Name = "文字コード選択ComboBox"
        Me.文字コード選択ComboBox.Size = New System.Drawing.Size(408, 20)
        Me.文字コード選択ComboBox.TabIndex = 6
        Me.文字コード選択ComboBox.Text = "パワプロクンポケット14"
        Me.補足.SetToolTip(Me.文字コード選択ComboBox, "作品に合った文字コードを選択してください。")
        '
        '文字コード選択Label
        '
        Me.文字コード選択Label.AutoSize = True
        Me.文字コード選択Label.Location = New System.Drawing.Point(12, 95)
        Me.文字コード選択Label.Name = "文字コード選択Label"
        Me.文字コード選択Label.Size = New System.Drawing.Size(80, 12)
        Me.文字コード選択Label.TabIndex = 5
        Me.文字コード選択Label.Text = "文字コード選択"
        '
        'アドレスありCheckBox
        '
        Me.アドレスありCheckBox.AutoSize = True
        Me.アドレスありCheckBox.Checked = True
        Me.アドレスありCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.アドレスありCheckBox.Location = New System.Drawing.Point(6, 18)
        Me.アドレスありCheckBox.Name = "アドレスありCheckBox"
        Me.アドレスありCheckBox.Size = New System.Drawing.Size(78, 16)
        Me.アドレスありCheckBox.TabIndex = 0
        Me.アドレスありCheckBox.Text = "アドレスあり"
        Me.補足.SetToolTip(Me.アドレスありCheckBox, "出力するファイルに変換したアドレスを載せるか設定します。")
        Me.アドレスありCheckBox.UseVisualStyleBackColor = True
        '
        '十六進データありCheckBox
        '
        Me.十六進データありCheckBox.AutoSize = True
        Me.十六進データありCheckBox.Checked = True
        Me.十六進データありCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.十六進データありCheckBox.Location = New System.Drawing.Point(90, 18)
        Me.十六進データありCheckBox.Name = "十六進データありCheckBox"
        Me.十六進データありCheckBox.Size = New System.Drawing.Size(94, 16)
        Me.十六進データありCheckBox.TabIndex = 1
        Me.十六進データありCheckBox.Text = "16進データあり"
        Me.補足.SetToolTip(Me.十六進データありCheckBox, "出力するファイルに変換するの前の16進数のデータを載せるか設定します。")
        Me.十六進データありCheckBox.UseVisualStyleBackColor = True
        '
        '出力オプションGroupBox
        '
        Me.出力オプションGroupBox.AutoSize = True
        Me.出力オプションGroupBox.Controls.Add(Me.アドレス化表示CheckBox)
        Me.出力オプションGroupBox.Controls.Add(Me.蓄積データ出力NumericUpDown)
        Me.出力オプションGroupBox.Controls.Add(Me.蓄積データ出力Label)
        Me.出力オプションGroupBox.Controls.Add(Me.アドレスありCheckBox)
        Me.出力オプションGroupBox.Controls.Add(Me.十六進データありCheckBox)
        Me.出力オプションGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.出力オプションGroupBox.Name = "出力オプションGroupBox"
        Me.出力オプションGroupBox.Size = New System.Drawing.Size(358, 74)
        Me.出力オプションGroupBox.TabIndex = 0
        Me.出力オプションGroupBox.TabStop = False
        Me.出力オプションGroupBox.Text = "出力オプション"
        Me.補足.SetToolTip(Me.出力オプションGroupBox, "処理の実行前に必要なオプションにチェックをしてください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "全てチェック無しの場合は制御文字の" & _
        "適切な所に改行を入れて見やすく出力します。")
        '
        'アドレス化表示CheckBox
        '
        Me.アドレス化表示CheckBox.AutoSize = True
        Me.アドレス化表示CheckBox.Location = New System.Drawing.Point(6, 40)
        Me.アドレス化表示CheckBox.Name = "アドレス化表示CheckBox"
        Me.アドレス化表示CheckBox.Size = New System.Drawing.Size(96, 16)
        Me.アドレス化表示CheckBox.TabIndex = 4
        Me.アドレス化表示CheckBox.Text = "アドレス化表示"
        Me.補足.SetToolTip(Me.アドレス化表示CheckBox, "出力するファイルに参照先であるアドレス化したデータを載せるか設定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ポケ3以降で有効。")
        Me.アドレス化表示CheckBox.UseVisualStyleBackColor = True
        '
        '蓄積データ出力NumericUpDown
        '
        Me.蓄積データ出力NumericUpDown.Location = New System.Drawing.Point(277, 17)
        Me.蓄積データ出力NumericUpDown.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.蓄積データ出力NumericUpDown.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.蓄積データ出力NumericUpDown.Name = "蓄積データ出力NumericUpDown"
        Me.蓄積データ出力NumericUpDown.Size = New System.Drawing.Size(75, 19)
        Me.蓄積データ出力NumericUpDown.TabIndex = 3
        Me.蓄積データ出力NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.補足.SetToolTip(Me.蓄積データ出力NumericUpDown, "PCへの負荷を考慮して一定量のデータが蓄積したらファイルを出力します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "設定した量のデータが蓄積したらファイルを出力します。")
        Me.蓄積データ出力NumericUpDown.Value = New Decimal(New Integer() {50000, 0, 0, 0})
        '
        '蓄積データ出力Label
        '
        Me.蓄積データ出力Label.AutoSize = True
        Me.蓄積データ出力Label.Location = New System.Drawing.Point(190, 19)
        Me.蓄積データ出力Label.Name = "蓄積データ出力Label"
        Me.蓄積データ出力Label.Size = New System.Drawing.Size(81, 12)
        Me.蓄積データ出力Label.TabIndex = 2
        Me.蓄積データ出力Label.Text = "蓄積データ出力"
        '
        'Wait間隔NumericUpDown
        '
        Me.Wait間隔NumericUpDown.Location = New System.Drawing.Point(433, 29)
        Me.Wait間隔NumericUpDown.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.Wait間隔NumericUpDown.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Wait間隔NumericUpDown.Name = "Wait間隔NumericUpDown"
        Me.Wait間隔NumericUpDown.Size = New System.Drawing.Size(75, 19)
        Me.Wait間隔NumericUpDown.TabIndex = 2
        Me.Wait間隔NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.補足.SetToolTip(Me.Wait間隔NumericUpDown, "PCへの負荷を考慮してWait間隔を設定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "設定した数値のデータを処理する毎にWaitをかけます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "最速値は1" & _
        "000000です。")
        Me.Wait間隔NumericUpDown.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'Wait時間NumericUpDown
        '
        Me.Wait時間NumericUpDown.Location = New System.Drawing.Point(571, 29)
        Me.Wait時間NumericUpDown.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Wait時間NumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Wait時間NumericUpDown.Name = "Wait時間NumericUpDown"
        Me.Wait時間NumericUpDown.Size = New System.Drawing.Size(51, 19)
        Me.Wait時間NumericUpDown.TabIndex = 4
        Me.Wait時間NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.補足.SetToolTip(Me.Wait時間NumericUpDown, "PCへの負荷を考慮して1回でWaitする時間を設定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "設定値/1000秒間Waitします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
        "最速値は1です。")
        Me.Wait時間NumericUpDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Wait間隔Label
        '
        Me.Wait間隔Label.AutoSize = True
        Me.Wait間隔Label.Location = New System.Drawing.Point(376, 31)
        Me.Wait間隔Label.Name = "Wait間隔Label"
        Me.Wait間隔Label.Size = New System.Drawing.Size(51, 12)
        Me.Wait間隔Label.TabIndex = 1
        Me.Wait間隔Label.Text = "Wait間隔"
        '
        'Wait時間Label
        '
        Me.Wait時間Label.AutoSize = True
        Me.Wait時間Label.Location = New System.Drawing.Point(514, 31)
        Me.Wait時間Label.Name = "Wait時間Label"
        Me.Wait時間Label.Size = New System.Drawing.Size(51, 12)
        Me.Wait時間Label.TabIndex = 3
        Me.Wait時間Label.Text = "Wait時間"
        '
        'PokeTEXT_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 187)
        Me.Controls.Add(Me.Wait時間NumericUpDown)
        Me.Controls.Add(Me.Wait時間Label)
        Me.Controls.Add(Me.Wait間隔NumericUpDown)
        Me.Controls.Add(Me.文字コード選択Label)
        Me.Controls.Add(Me.Wait間隔Label)
        Me.Controls.Add(Me.文字コード選択ComboBox)
        Me.Controls.Add(Me.実行)
        Me.Controls.Add(Me.経過表示Label)
        Me.Controls.Add(Me.参照ファイルLabel)
        Me.Controls.Add(Me.参照ファイル名表示)
        Me.Controls.Add(Me.処理進行状況)
        Me.Controls.Add(Me.参照)
        Me.Controls.Add(Me.出力オプションGroupBox)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(650, 226)
        Me.MinimumSize = New System.Drawing.Size(650, 226)
        Me.Name = "PokeTEXT_Form"
        Me.Text = "PokeTEXT - Ver.1.0.0.0"
        Me.出力オプションGroupBox.ResumeLayout(False)
        Me.出力オプションGroupBox.PerformLayout()
        CType(蓄積データ出力NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Wait間隔NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Wait時間NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
