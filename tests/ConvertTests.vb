''' <summary>
''' Tests the convert path of HashConv from input file to output file and the messages it shows.
''' Convert writes a Shift_JIS input file, starts the program through RunProgram, fills the path,
''' field and key boxes, and lets a test's setup change options. It then clicks Bt01 while Messages
''' collects the message box texts. Each test compares the output file with digests that Digest
''' computes independently, and each test's folder is deleted by Dispose.
''' </summary>
Public Class ConvertTests
    Implements IDisposable

    ''' <summary>
    ''' Keyword is typed into TB11 and also appended by Digest, so expected and actual hashes agree
    ''' only if the program adds the key after the value.
    ''' </summary>
    Private Const Keyword As String = "鍵"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so these initializers give every test its own
    ''' empty folder and file paths.
    ''' </summary>
    Private ReadOnly folder As String = NewFolder()
    Private ReadOnly inputPath As String = IO.Path.Combine(folder, "in.csv")
    Private ReadOnly outputPath As String = IO.Path.Combine(folder, "out.csv")

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Hashes the UTF-8 bytes of value followed by Keyword and writes each byte as two lowercase
    ''' hex digits, so byte 10 becomes "0a" and a SHA-1 digest is 40 characters long.
    ''' </summary>
    Private Shared Function Digest(algorithm As HashAlgorithm, value As String) As String
        Return String.Concat(algorithm.ComputeHash(Text.Encoding.UTF8.GetBytes(value & Keyword)).Select(Function(b) b.ToString("x2")))
    End Function

    ''' <summary>Converts input with Keyword and returns the messages shown.</summary>
    Private Function Convert(input As IEnumerable(Of String), fields As String, Optional setup As Action(Of HashConv.Form1) = Nothing) As List(Of String)
        IO.File.WriteAllLines(inputPath, input, ShiftJis)
        Dim texts As List(Of String) = Nothing
        RunProgram(Sub(main)
                       main.TB20.Text = inputPath
                       main.TB21.Text = outputPath
                       main.TB10.Text = fields
                       main.TB11.Text = Keyword
                       ' setup runs after the common boxes are filled, so it can override options
                       ' before the click.
                       setup?.Invoke(main)
                       ' The script sets texts, and RunProgram returns only after the UI thread
                       ' has ended, so texts is filled when it is returned.
                       texts = Messages(Sub() main.Bt01.PerformClick())
                   End Sub)
        Return texts
    End Function

    <Fact>
    Public Sub ConvertHashesChosenFieldsOfShiftJisFile()
        ' Fields "1,3" are one-based, so name and phone are hashed and the address is kept; with
        ' CheckBox1 checked the header passes unchanged and only the two data lines count.
        Dim texts = Convert({"名前,住所,電話", "山田太郎,東京都,0312345678", "鈴木花子,大阪府,0698765432"}, "1,3",
                            Sub(main) main.CheckBox1.Checked = True)
        Assert.Equal({"2 レコードの処理を完了しました"}, texts)
        Using sha As New SHA1Managed
            Assert.Equal({"名前,住所,電話",
                          Digest(sha, "山田太郎") & ",東京都," & Digest(sha, "0312345678"),
                          Digest(sha, "鈴木花子") & ",大阪府," & Digest(sha, "0698765432")},
                         IO.File.ReadAllLines(outputPath, ShiftJis))
        End Using
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub ConvertTabSeparatedWithSha256CopiesOrHashesHeader(headerCopied As Boolean)
        Convert({"番号" & vbTab & "氏名", "1" & vbTab & "佐藤"}, "2",
                Sub(main)
                    main.Cb02.SelectedItem = "SHA256"
                    main.CheckBox3.Checked = True
                    main.CheckBox1.Checked = headerCopied
                End Sub)
        Using sha As New SHA256Managed
            Assert.Equal({"番号" & vbTab & If(headerCopied, "氏名", Digest(sha, "氏名")), "1" & vbTab & Digest(sha, "佐藤")},
                         IO.File.ReadAllLines(outputPath, ShiftJis))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertFailingOnShortLineKeepsLinesWrittenBefore()
        ' The third line has one field, so reading field 2 fails and RunProgram rethrows the
        ' exception; the header and first line are still in the file.
        Assert.Throws(Of IndexOutOfRangeException)(
            Sub() Convert({"名前,電話", "山田,0312345678", "鈴木"}, "2", Sub(main) main.CheckBox1.Checked = True))
        Using sha As New SHA1Managed
            Assert.Equal({"名前,電話", "山田," & Digest(sha, "0312345678")}, IO.File.ReadAllLines(outputPath, ShiftJis))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertWithoutFieldsSaysSoAndWritesNothing()
        ' With an empty field list there is only the message and no output file is created.
        Assert.Equal({"変換フィールドが未指定です。"}, Convert({"a,b"}, ""))
        Assert.False(IO.File.Exists(outputPath))
    End Sub

    <Fact>
    Public Sub ConvertStopsAtTrialLimit()
        ' CheckBox1 is unchecked, so all 150 lines are data; the run stops after 100, showing the
        ' limit notice and then a count of 100, and 行100 is the last line.
        Dim texts = Convert(Enumerable.Range(1, 150).Select(Function(i) "行" & i), "1")
        Assert.Equal(2, texts.Count)
        Assert.StartsWith("試用版の上限件数を超えましたので、処理を中断します。", texts(0))
        Assert.Equal("100 レコードの処理を完了しました", texts(1))
        Dim lines = IO.File.ReadAllLines(outputPath, ShiftJis)
        Assert.Equal(100, lines.Length)
        Using sha As New SHA1Managed
            Assert.Equal(Digest(sha, "行100"), lines(99))
        End Using
    End Sub
End Class
