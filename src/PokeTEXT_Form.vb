Imports System.IO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PokeTEXT_Form
    Inherits System.Windows.Forms.Form

    'フォームは Windows フォーム デザイナーで必要です。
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
        Dim sr As New StreamReader(FileName)
        Dim i As Integer
        ' An empty file gives 0.
        Do While sr.Peek() >= 0
            sr.ReadLine()
            i += 1
        Loop
        Return CULng(i)
    End Function
    Private Sub 参照_Click(sender As Object, e As EventArgs) Handles 参照.Click

        ファイル選択.ShowDialog() 'ファイル選択ダイアログ

    End Sub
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


End Class
