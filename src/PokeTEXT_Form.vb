Imports System.IO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PokeTEXT_Form
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents 参照 As Button
    Friend WithEvents 処理進行状況 As ProgressBar
    Friend WithEvents 参照ファイル名表示 As TextBox
    Friend WithEvents ファイル選択 As OpenFileDialog
    Friend WithEvents 参照ファイルLabel As Label
    Friend WithEvents 経過表示Label As Label
    Friend WithEvents 実行 As CheckBox
    Friend WithEvents 文字コード選択ComboBox As ComboBox
    Friend WithEvents 文字コード選択Label As Label
    Friend WithEvents アドレスありCheckBox As CheckBox
    Friend WithEvents 十六進データありCheckBox As CheckBox
    Friend WithEvents 出力オプションGroupBox As GroupBox
    Friend WithEvents 蓄積データ出力NumericUpDown As NumericUpDown
    Friend WithEvents 蓄積データ出力Label As Label
    Friend WithEvents Wait間隔NumericUpDown As NumericUpDown
    Friend WithEvents 補足 As ToolTip
    Friend WithEvents Wait間隔Label As Label
    Friend WithEvents Wait時間NumericUpDown As NumericUpDown
    Friend WithEvents Wait時間Label As Label
    Friend WithEvents アドレス化表示CheckBox As CheckBox

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Function GetLinesOfTextFile(ByVal FileName As String) As ULong
        Using sr As New StreamReader(FileName)
            Dim i As Integer
            ' An empty file gives 0.
            Do While sr.Peek() >= 0
                sr.ReadLine()
                i += 1
            Loop
            Return CULng(i)
        End Using
    End Function
    Private Sub 参照_Click(sender As Object, e As EventArgs) Handles 参照.Click

        ファイル選択.ShowDialog() 'ファイル選択ダイアログ

    End Sub
    ''' <summary>
    ''' The button's caption doubles as the run flag. While a conversion runs, clicking the box
    ''' re-enters this handler with "中止", which only sets the caption back to "実行". The conversion
    ''' loop sees that change after its DoEvents call and stops.
    ''' </summary>
    Private Sub 実行_CheckedChanged(sender As Object, e As EventArgs) Handles 実行.CheckedChanged
        ' With no file chosen this exits before the caption changes, though the check state has
        ' already flipped.
        If 参照ファイル名表示.Text = "" Then
            MessageBox.Show(Me, "ファイルの参照先を指定してください。", "参照ファイルエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf 文字コード選択ComboBox.SelectedIndex = -1 Then
            文字コード選択ComboBox.SelectedIndex = 15
        End If
        If 実行.Text = "実行" Then
            実行.Text = "中止"
            ' Lets the "中止" caption repaint before the conversion call starts on this thread.
            Application.DoEvents()
            ' Indices 0 and 1 use the first converter and 2 to 17 the later one. Any other index
            ' converts nothing.
            Select Case 文字コード選択ComboBox.SelectedIndex
                ' The default index 15 set above falls in the 2 to 17 range, so the two-byte table
                ' is used unless indices 0 or 1 are chosen.
                Case 0, 1
                    ポケ1と2の文字コード変換処理()
                Case 2 To 17
                    ポケ3以降の文字コード変換処理()
            End Select
        End If
        ' This also runs right after the conversion returns, so the caption goes back to "実行" once
        ' a run finishes. Entering with "中止" only restores the caption.
        If 実行.Text = "中止" Then
            実行.Text = "実行"
            Application.DoEvents()
        End If
    End Sub

    '-----------------------------------------------------------------------------------
    'ポケ1と2の文字コード変換処理（1バイトで1文字）
    '-----------------------------------------------------------------------------------
    Private Sub ポケ1と2の文字コード変換処理()
        文字コード変換処理(1, "ポケ1と2.txt")
    End Sub

    '-----------------------------------------------------------------------------------
    'ポケ3以降の文字コード変換処理（2バイトで1文字）
    '-----------------------------------------------------------------------------------
    Private Sub ポケ3以降の文字コード変換処理()
        文字コード変換処理(2, "ポケ3以降.txt")
    End Sub

    '-----------------------------------------------------------------------------------
    'DMPファイルを文字コード表で変換してテキストファイルに出力（両変換処理の共通部分）
    '-----------------------------------------------------------------------------------
    Private Sub 文字コード変換処理(ByVal 文字バイト数 As Integer, ByVal 文字コード表名 As String)
        '文字コード表をプログラムと同じフォルダの「文字コード表」から読み込む。
        Dim 文字コード表 As String = Path.Combine(Path.GetDirectoryName(GetType(PokeTEXT_Form).Assembly.Location), "文字コード表", 文字コード表名)
        ' The line count sizes both parallel arrays. It reads the table file once more than the
        ' loading loop below does.
        Dim 行数 As Integer = CInt(GetLinesOfTextFile(文字コード表))
        Dim 文字コード(行数 - 1) As Integer
        Dim 文字(行数 - 1) As String
        Using sr As New StreamReader(文字コード表)
            For i As Integer = 0 To 行数 - 1
                ' Each table line must be a hex code, "=", then the text. Limiting the split to
                ' two parts lets the text itself contain "=".
                Dim 項目() As String = Split(sr.ReadLine(), "=", 2)
                文字コード(i) = Convert.ToInt32(項目(0), 16)
                文字(i) = 項目(1)
            Next
        End Using
        ' Sorting the codes with the texts as items keeps each pair aligned. Array.BinarySearch
        ' below depends on this ascending order.
        Array.Sort(文字コード, 文字)

        'DMPファイルを読み込み、同じ名前の .txt に新しく出力する。
        Dim データ() As Byte = File.ReadAllBytes(参照ファイル名表示.Text)
        Dim 出力ファイル名 As String = Path.ChangeExtension(参照ファイル名表示.Text, ".txt")
        ' The output file is created or emptied first, because every later write only appends.
        File.WriteAllText(出力ファイル名, "")
        ' Integer division drops a trailing partial character. For example, 7 bytes in two-byte
        ' mode give 3 characters, and the last byte is never read.
        Dim 文字数 As Integer = データ.Length \ 文字バイト数
        ' Both values serve as Mod divisors in the loop, so each must be at least 1.
        Dim 蓄積数 As Integer = CInt(蓄積データ出力NumericUpDown.Value)
        Dim Wait間隔 As Integer = CInt(Wait間隔NumericUpDown.Value)
        '出力オプションのどれかにチェックがあれば1文字1行で出力する。
        Dim 一行ずつ As Boolean = アドレスありCheckBox.Checked OrElse 十六進データありCheckBox.Checked OrElse アドレス化表示CheckBox.Checked
        Dim 蓄積データ As New System.Text.StringBuilder()
        Dim 進行 As Integer

        For i As Integer = 0 To 文字数 - 1
            Dim アドレス As Integer = i * 文字バイト数
            ' The bytes are joined in file order, so the first byte becomes the high part. Bytes
            ' 12 34 give "1234", which is looked up as &H1234.
            Dim 十六進データ As String = BitConverter.ToString(データ, アドレス, 文字バイト数).Replace("-", "")
            ' A negative result means the code is not in the table.
            Dim 番号 As Integer = Array.BinarySearch(文字コード, Convert.ToInt32(十六進データ, 16))
            '文字コード表に無い文字コードは {16進データ} で出力する。
            Dim 変換文字 As String = If(番号 >= 0, 文字(番号), "{" & 十六進データ & "}")
            If 一行ずつ Then
                ' The address is the byte offset. In two-byte mode, character 5 sits at offset 10,
                ' printed as "0000000A".
                If アドレスありCheckBox.Checked Then 蓄積データ.Append(アドレス.ToString("X8") & vbTab)
                If 十六進データありCheckBox.Checked Then 蓄積データ.Append(十六進データ & vbTab)
                'アドレス化表示はポケ3以降のみ（アドレスをリトルエンディアンの4バイトで表示）
                If アドレス化表示CheckBox.Checked AndAlso 文字バイト数 = 2 Then 蓄積データ.Append(BitConverter.ToString(BitConverter.GetBytes(アドレス)).Replace("-", "") & vbTab)
                蓄積データ.Append(変換文字 & vbCrLf)
            Else
                '全てチェック無しの場合は制御文字 [ ] の後に改行を入れる。
                蓄積データ.Append(変換文字)
                ' Only table texts wrapped in brackets trigger a line break, so ordinary text runs
                ' together on one line.
                If 変換文字.StartsWith("[") AndAlso 変換文字.EndsWith("]") Then 蓄積データ.Append(vbCrLf)
            End If

            '一定量のデータが蓄積したらファイルに追記する。
            If (i + 1) Mod 蓄積数 = 0 Then
                ' With 蓄積数 = 100, the buffer is written after characters 100, 200 and so on. This
                ' bounds memory on large inputs.
                File.AppendAllText(出力ファイル名, 蓄積データ.ToString())
                蓄積データ.Clear()
            End If
            'Wait間隔毎にWaitをかけて進行状況を表示し、中止が押されたら処理を終える。
            If (i + 1) Mod Wait間隔 = 0 Then
                ' The sleep runs on the UI thread. Progress is computed in Long because (i + 1) *
                ' 100 could overflow Integer on large files. For example, 250 of 1000 characters
                ' gives 25.
                Threading.Thread.Sleep(CInt(Wait時間NumericUpDown.Value))
                進行 = CInt(CLng(i + 1) * 100 \ 文字数)
                処理進行状況.Value = 進行
                経過表示Label.Text = 進行 & "%"
                ' This is the only point in the loop where a click on 実行 can be handled.
                Application.DoEvents()
                ' After cancelling, the characters already buffered are still written by the final
                ' append below.
                If 実行.Text = "実行" Then Exit For
            End If
        Next
        ' This writes whatever is left after the last full chunk, whether the loop finished or was
        ' cancelled.
        File.AppendAllText(出力ファイル名, 蓄積データ.ToString())

        ' A finished run may end between Wait points and leave the bar short of 100, so it is set
        ' to 100 here. A cancelled run keeps the last value shown.
        If 実行.Text = "中止" Then
            処理進行状況.Value = 100
            経過表示Label.Text = "100%"
        End If
    End Sub

End Class
