' Reads only the first line of the file named in Form1.TB20 as headers into a checked list, then
' writes the checked items' positions back to Form1.TB10 and closes.
Imports Microsoft.VisualBasic.FileIO

Public Class Form2
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The file is decoded as Shift_JIS, and CheckBox3 on Form1 picks tab over comma as the
        ' field separator.
        Dim TF As New TextFieldParser(Form1.TB20.Text, System.Text.Encoding.GetEncoding("shift_jis"))
        If Form1.CheckBox3.Checked = True Then
            'タブ
            TF.Delimiters = {vbTab}
        Else
            'カンマ
            TF.Delimiters = {","}
        End If
        Dim DATA() As String
        DATA = TF.ReadFields()
        TF.Close()

        ' An empty file has no header line, so ReadFields gives Nothing and the list stays empty.
        If DATA IsNot Nothing Then ListBox1.Items.AddRange(DATA)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim r As String = ""
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.GetItemChecked(i) = True Then
                If r = "" Then
                    ' Positions are 1-based, so checking the first and third items gives "1,3";
                    ' with nothing checked, TB10 is set to an empty string.
                    r = i + 1
                Else
                    r = r & "," & i + 1
                End If
            End If
        Next i
        Form1.TB10.Text = r
        Me.Close()
    End Sub
End Class
