''' <summary>
''' Checks the start of the program: a first start creates the config folder under
''' Application.StartupPath and sets default paths and SHA1, and a later start lists each .cxml file
''' in that folder in Cb01, showing its name without extension.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub FirstStartCreatesConfigAndLaterStartListsPresets()
        Dim config = IO.Path.Combine(Application.StartupPath, "config")
        ' The folder is removed first so the first run must create it, and it is removed again in
        ' Finally.
        If IO.Directory.Exists(config) Then IO.Directory.Delete(config, True)
        Try
            RunProgram(Sub(main)
                           Assert.True(main.Visible)
                           Assert.True(IO.Directory.Exists(config))
                           Assert.Equal(Application.StartupPath & "\Source_data.csv", main.TB20.Text)
                           Assert.Equal(Application.StartupPath & "\Convert_data.csv", main.TB21.Text)
                           Assert.Equal("SHA1", main.Cb02.Text)
                       End Sub)
            ' An empty file is enough, since only its name gets listed.
            IO.File.WriteAllText(IO.Path.Combine(config, "saved.cxml"), "")
            RunProgram(Sub(main) Assert.Equal({"saved"}, main.Cb01.Items.Cast(Of String)()))
        Finally
            IO.Directory.Delete(config, True)
        End Try
    End Sub
End Class
