''' <summary>
''' Tests the main window's controls apart from conversion: saving and loading named presets, the
''' header picker, and the two browse buttons. Each test runs the program through RunProgram and
''' uses Answering or Messages to close the windows it opens. Presets are written to the config
''' folder under Application.StartupPath, which outlives a test, so the preset test deletes its file
''' itself. Input files go into a per-test folder that Dispose removes.
''' </summary>
Public Class FormTests
    Implements IDisposable

    Private ReadOnly folder As String = NewFolder()

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub SavedPresetIsListedAndLoadsBack()
        ' Other tests also use this folder, so the preset named in Cb01 with the .cxml extension
        ' is deleted in Finally, even when an assertion fails.
        Dim preset = IO.Path.Combine(Application.StartupPath, "config", "テスト.cxml")
        Try
            RunProgram(Sub(main)
                           main.Cb02.SelectedItem = "SHA256"
                           main.TB10.Text = "2,3"
                           main.TB11.Text = "塩"
                           main.TB20.Text = "in.txt"
                           main.TB21.Text = "out.txt"
                           main.CheckBox1.Checked = True
                           main.CheckBox3.Checked = True
                           main.Cb01.Text = "テスト"
                           ' Bt10 saves under the name typed in Cb01, shows one confirming message
                           ' and adds the name to Cb01's list in the same run.
                           Assert.Equal({"【テスト】 設定をパターン保存しました。"}, Messages(Sub() main.Bt10.PerformClick()))
                           Assert.True(IO.File.Exists(preset))
                           Assert.Contains("テスト", main.Cb01.Items.Cast(Of String)())

                           ' Each saved setting is changed to a different value, so the check
                           ' below can pass only if selecting the preset restores every one of
                           ' them.
                           main.Cb02.SelectedItem = "SHA1"
                           For Each box In {main.TB10, main.TB11, main.TB20, main.TB21}
                               box.Text = ""
                           Next
                           main.CheckBox1.Checked = False
                           main.CheckBox3.Checked = False
                           main.Cb01.SelectedItem = "テスト"
                           Assert.Equal({"SHA256", "2,3", "塩", "in.txt", "out.txt"},
                                        {main.Cb02.Text, main.TB10.Text, main.TB11.Text, main.TB20.Text, main.TB21.Text})
                           Assert.True(main.CheckBox1.Checked AndAlso main.CheckBox3.Checked)
                       End Sub)
        Finally
            IO.File.Delete(preset)
        End Try
    End Sub

    <Fact>
    Public Sub SavingWithoutNameSavesNothing()
        RunProgram(Sub(main)
                       ' Comparing file counts in confPath shows that an empty name writes no file
                       ' and shows no message box.
                       Dim before = IO.Directory.GetFiles(main.confPath).Length
                       main.Cb01.Text = ""
                       Assert.Empty(Messages(Sub() main.Bt10.PerformClick()))
                       Assert.Equal(before, IO.Directory.GetFiles(main.confPath).Length)
                   End Sub)
    End Sub

    <Theory, InlineData(False, ","), InlineData(True, vbTab)>
    Public Sub HeaderPickerWritesCheckedPositions(tabSeparated As Boolean, delimiter As String)
        Dim source = IO.Path.Combine(folder, "header.csv")
        IO.File.WriteAllLines(source, {String.Join(delimiter, {"名前", "住所", "電話"}), String.Join(delimiter, {"a", "b", "c"})}, ShiftJis)
        RunProgram(Sub(main)
                       main.TB20.Text = source
                       ' In the True case the header is tab-separated, and the picker lists the
                       ' same three names only if CheckBox3 makes tab the separator.
                       main.CheckBox3.Checked = tabSeparated
                       Dim items As String() = Nothing
                       ' Bt11 opens Form2 modally; the answer records its items, checks indices 0
                       ' and 2 and confirms with Button1.
                       Answering(Sub(window)
                                     Dim picker = CType(window, HashConv.Form2)
                                     items = picker.ListBox1.Items.Cast(Of String)().ToArray()
                                     picker.ListBox1.SetItemChecked(0, True)
                                     picker.ListBox1.SetItemChecked(2, True)
                                     picker.Button1.PerformClick()
                                 End Sub, Sub() main.Bt11.PerformClick())
                       Assert.Equal({"名前", "住所", "電話"}, items)
                       ' Checked indices 0 and 2 become the one-based positions "1,3", in the form
                       ' the field box takes.
                       Assert.Equal("1,3", main.TB10.Text)
                   End Sub)
    End Sub

    <Theory, InlineData("Bt20", "TB20", "chosen.csv"), InlineData("Bt21", "TB21", "new.csv")>
    Public Sub BrowseButtonPutsChosenFileInItsBox(button As String, box As String, fileName As String)
        ' chosen.csv exists for the Bt20 case; new.csv is never created, so Bt21's dialog must
        ' accept a name with no file behind it.
        IO.File.WriteAllText(IO.Path.Combine(folder, "chosen.csv"), "")
        RunProgram(Sub(main)
                       ' The expected result joins folder and a bare file name, so it depends on
                       ' the dialog starting in the folder of the path already in the box.
                       main.Controls(box).Text = IO.Path.Combine(folder, "old.csv")
                       Answering(Sub(dialog)
                                     ' The dialog's only combo box in DropDown style is the
                                     ' editable one, and its accept button confirms the typed
                                     ' name.
                                     dialog.Controls.OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                                     CType(dialog.AcceptButton, Button).PerformClick()
                                 End Sub, Sub() CType(main.Controls(button), Button).PerformClick())
                       Assert.Equal(IO.Path.Combine(folder, fileName), main.Controls(box).Text)
                   End Sub)
    End Sub
End Class
