Imports System.IO
Imports PokeTEXT

' Drives the window as a user would: sets its controls, toggles 実行 and reads the text file it writes.
Public Class PokeTEXT_FormTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a fresh instance per test, so each test gets its own window, closed again in
    ''' Dispose.
    ''' </summary>
    Private ReadOnly f As New PokeTEXT_Form()
    Private ReadOnly 出てきた窓 As New List(Of String)
    Private ReadOnly タイマー As New List(Of Timer)
    ''' <summary>
    ''' A random name in the temp folder keeps runs from sharing a dump, and the output is read
    ''' beside it with a .txt extension.
    ''' </summary>
    Private ReadOnly DMP As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".DMP")

    Public Sub New()
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        タイマー.ForEach(Sub(t) t.Dispose())
        f.Close()
        ' File.Delete does nothing for a missing file, so tests that never convert still clean up.
        File.Delete(DMP)
        File.Delete(Path.ChangeExtension(DMP, ".txt"))
    End Sub

    Private Function 部品(Of T As Control)(名前 As String) As T
        ' Find also searches nested containers. A misspelled name fails with an index error on the
        ' empty result.
        Return CType(f.Controls.Find(名前, True)(0), T)
    End Function

    ' Runs 処理 every 間隔 ms while the form's own loops (DoEvents, a modal box) run, until it returns True.
    Private Sub 後で(間隔 As Integer, 処理 As Func(Of Boolean))
        ' A WinForms timer ticks on the UI thread only while messages are pumped, which is why
        ' these callbacks can run inside the form's own loops.
        Dim t As New Timer With {.Interval = 間隔}
        AddHandler t.Tick, Sub()
                               ' Stopping first keeps a slow or blocking callback from being
                               ' re-entered. The timer restarts only while 処理 returns False.
                               t.Stop()
                               If Not 処理() Then t.Start()
                           End Sub
        タイマー.Add(t)
        t.Start()
    End Sub

    ' Notes the caption of each other window that opens, then closes it (or hands it to 処理).
    Private Sub 窓が開いたら(Optional 処理 As Action(Of Form) = Nothing)
        後で(50, Function()
                      ' Takes the first visible form other than f.
                      Dim 窓 = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x IsNot f AndAlso x.Visible)
                      If 窓 IsNot Nothing Then
                          出てきた窓.Add(窓.Text)
                          If 処理 Is Nothing Then 窓.Close() Else 処理(窓)
                      End If
                      ' Always False, so polling lasts the whole test and records every later
                      ' window.
                      Return False
                  End Function)
    End Sub

    Private Function 変換(データ() As Byte, 作品 As Integer, Optional アドレス As Boolean = True, Optional 十六進 As Boolean = True, Optional アドレス化 As Boolean = False) As String
        File.WriteAllBytes(DMP, データ)
        部品(Of TextBox)("参照ファイル名表示").Text = DMP
        部品(Of ComboBox)("文字コード選択ComboBox").SelectedIndex = 作品
        部品(Of CheckBox)("アドレスありCheckBox").Checked = アドレス
        部品(Of CheckBox)("十六進データありCheckBox").Checked = 十六進
        部品(Of CheckBox)("アドレス化表示CheckBox").Checked = アドレス化
        部品(Of CheckBox)("実行").Checked = Not 部品(Of CheckBox)("実行").Checked
        ' Tabs become | and CRLF becomes /, so an output line reads like 00000000|48|H.
        Return File.ReadAllText(Path.ChangeExtension(DMP, ".txt")).Replace(vbTab, "|").Replace(vbCrLf, "/")
    End Function

    <Fact>
    Public Sub 起動すると版数入りの題の窓が開く()
        窓が開いたら()
        ' Main blocks in Application.Run until the polling closes the form it opened.
        GetType(PokeTEXT_Form).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        Assert.Equal({"PokeTEXT - Ver." & GetType(PokeTEXT_Form).Assembly.GetName().Version.ToString()}, 出てきた窓)
    End Sub

    <Fact>
    Public Sub 参照で選んだDMPが参照ファイルに出る()
        ' Creates the file first, so the path typed into the opened window names an existing file.
        File.WriteAllBytes(DMP, {})
        窓が開いたら(Sub(窓)
                         窓.ActiveControl.Text = DMP
                         窓.AcceptButton.PerformClick()
                     End Sub)
        部品(Of Button)("参照").PerformClick()
        Assert.Equal(DMP, 部品(Of TextBox)("参照ファイル名表示").Text)
    End Sub

    <Fact>
    Public Sub ポケ1と2の蓄積データ出力より長いダンプが全部出る()
        部品(Of NumericUpDown)("蓄積データ出力NumericUpDown").Value = 1000
        ' 3 leading bytes plus 2497 repeats make 2500 bytes, above the 1000 set just before.
        Dim データ = New Byte() {&H48, &HA, &HFF}.Concat(Enumerable.Repeat(CByte(&H41), 2497)).ToArray()
        Dim 行() = 変換(データ, 0).Split("/"c)
        Assert.Equal({"00000000|48|H", "00000001|0A|[改行]", "00000002|FF|{FF}", "00000003|41|A"}, 行.Take(4))
        ' Byte 2499 has address 0x9C3.
        Assert.Equal("000009C3|41|A", 行(2499))
        ' 2500 lines plus the empty element after the final line break.
        Assert.Equal(2501, 行.Length)
        Assert.Equal("100%", 部品(Of Label)("経過表示Label").Text)
    End Sub

    <Theory>
    <InlineData(True, False, False, "00000000|A/00000001|[終端]/00000002|=/")>
    <InlineData(False, True, False, "41|A/00|[終端]/3D|=/")>
    <InlineData(False, False, True, "A/[終端]/=/")>
    <InlineData(False, False, False, "A[終端]/=")>
    Public Sub ポケ2の出力オプション(アドレス As Boolean, 十六進 As Boolean, アドレス化 As Boolean, 期待 As String)
        Assert.Equal(期待, 変換({&H41, &H0, &H3D}, 1, アドレス, 十六進, アドレス化))
    End Sub

    <Fact>
    Public Sub ポケ3は2バイトで1文字でアドレス化表示はリトルエンディアン()
        ' 2 + 128 × 2 + 1 = 259 bytes.
        Dim データ = New Byte() {&H81, &HFF}.Concat(Enumerable.Repeat(New Byte() {&H82, &HA0}, 128).SelectMany(Function(b) b)).Concat({&H0}).ToArray()
        Dim 行() = 変換(データ, 2, アドレス化:=True).Split("/"c)
        ' Address 2 shows as 02000000 in the address-form column.
        Assert.Equal({"00000000|81FF|00000000|{81FF}", "00000002|82A0|02000000|あ"}, 行.Take(2))
        ' The last pair sits at 2 + 127 × 2 = 256 = 0x100, shown as 00010000.
        Assert.Equal({"00000100|82A0|00010000|あ", ""}, 行.Skip(128))
    End Sub

    <Fact>
    Public Sub 作品が選ばれていなければ15番で変換する()
        ' Index -1 leaves nothing selected. The next assertion shows the run selected 15 itself.
        Assert.Equal("あ[改行]/ア", 変換({&H82, &HA0, &H0, &HA, &H83, &H41}, -1, False, False))
        Assert.Equal(15, 部品(Of ComboBox)("文字コード選択ComboBox").SelectedIndex)
    End Sub

    <Fact>
    Public Sub 処理中は閉じられず中止で止まり止まれば閉じられる()
        部品(Of NumericUpDown)("Wait間隔NumericUpDown").Value = 1000
        部品(Of NumericUpDown)("Wait時間NumericUpDown").Value = 100
        窓が開いたら()
        後で(10, Function()
                      ' Closing mid-run must be refused with a window captioned 終了エラー. Toggling 実行
                      ' then stops the run.
                      f.Close()
                      部品(Of CheckBox)("実行").Checked = Not 部品(Of CheckBox)("実行").Checked
                      Return True
                  End Function)
        ' Minus 1 drops the empty element after the last line break.
        Dim 行数 = 変換(Enumerable.Repeat(CByte(&H41), 5000).ToArray(), 0).Split("/"c).Length - 1
        Assert.Equal({"終了エラー"}, 出てきた窓)
        ' Proves the run stopped partway, neither at once nor after all 5000 bytes.
        Assert.InRange(行数, 1000, 4000)
        Assert.Equal("実行", 部品(Of CheckBox)("実行").Text)
        f.Close()
        ' Once the run has stopped, closing succeeds and disposes the shown form.
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub ファイルを選ばずに実行すると参照ファイルエラー()
        窓が開いたら()
        部品(Of CheckBox)("実行").Checked = True
        Assert.Equal({"参照ファイルエラー"}, 出てきた窓)
        Assert.Equal("実行", 部品(Of CheckBox)("実行").Text)
    End Sub
End Class
