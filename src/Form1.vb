' Replaces chosen columns of a Shift-JIS delimited text file with lowercase hex SHA-1 or SHA-256
' digests, each taken over the field with the TB11 text appended, and writes the lines to a second
' file. It also saves and loads the form's settings as named XML patterns. On load the form lists
' the patterns in a config folder beside the executable, or creates that folder on first run. The
' convert handler creates the shared encoder and hasher objects that SHA_CNV depends on, so
' SHA_CNV only works after that handler has set them. XMLsave and XMLload map the same seven
' controls to the fields of ConfigXML.
Imports System.IO
Imports System.Text
Imports System.Xml.Serialization

Public Class Form1

    '設定値の共有=============================================================================================

    '共有変数
    Public appPath As String '実行パス
    Public confPath As String '設定ファイル格納場所のパス
    Public objSHA As Object
    Public objUTF8 As Object

    '変数初期設定
    Public Sub New()
        ' Both paths come from the executable's folder and are set before InitializeComponent, so
        ' they are ready when the Load handler runs.
        appPath = Application.StartupPath
        confPath = appPath & "\config"
        InitializeComponent()
    End Sub
    '設定値代入
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Selecting index 0 gives Kind a value even when no pattern has been loaded.
        Me.Cb02.SelectedIndex = 0
        ' If the folder exists, its patterns are listed. On first run the folder is created and
        ' default input and output names in the app folder are proposed.
        If Directory.Exists(confPath) = True Then
            Call Me.GetConfig()
        Else
            Directory.CreateDirectory(confPath)
            Me.TB20.Text = appPath & "\Source_data.csv"
            Me.TB21.Text = appPath & "\Convert_data.csv"
        End If
    End Sub

    '変換処理===============================================================================================
    Private Sub BT01_Click_1(sender As Object, e As EventArgs) Handles Bt01.Click
        Dim FieldParamStr = Me.TB10.Text
        Dim FieldParamArr() As String = FieldParamStr.Split(",")
        Dim Cnt As Long = 0
        Dim Kind = Me.Cb02.Text

        'パラメータチェック
        If FieldParamStr.Length = 0 Then
            MsgBox("変換フィールドが未指定です。")
            Exit Sub
        End If

        'ファイルオープン==============================
        Dim SR As StreamReader = New StreamReader(Me.TB20.Text, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim strLine As String = ""
        ' The output is opened with append False, so an existing file is overwritten. Both files
        ' are opened before Try, so the Finally block only covers failures after this point.
        Dim SW As StreamWriter = New StreamWriter(Me.TB21.Text, False, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim sw1 As New Stopwatch
        Dim sw2 As New Stopwatch
        sw2.Start()
        Try

            'PW文字列生成===================================
            Dim strPW As String = Me.TB11.Text

            '生成インスタンス宣言===========================
            objUTF8 = CreateObject("System.Text.UTF8Encoding")
            ' Kind is the Cb02 text. Only the exact strings "SHA1" and "SHA256" create a new
            ' hasher.
            If Kind = "SHA1" Then
                objSHA = CreateObject("System.Security.Cryptography.SHA1Managed")
            ElseIf Kind = "SHA256" Then
                objSHA = CreateObject("System.Security.Cryptography.SHA256Managed")
            End If


            '書出(TYPE=ヘッダー)============================
            Dim DELIMMITER As String
            ' The same delimiter is used to split and to rejoin each line, so the output keeps the
            ' input's layout.
            If Me.CheckBox3.Checked = True Then
                DELIMMITER = vbTab
            Else
                DELIMMITER = ","
            End If
            ' The header line is copied unchanged: it is not hashed and not counted in Cnt.
            If Me.CheckBox1.Checked = True Then
                strLine = SR.ReadLine()
                SW.WriteLine(strLine)
            End If
            '書出(TYPE=明細)================================
            Do While SR.Peek() > -1
                ' Peek returns -1 at end of file, which ends the loop.
                strLine = SR.ReadLine()
                Dim strArr As String() = strLine.Split(DELIMMITER)
                Debug.Print(String.Join(",", strArr))

                ' sw1 is never reset, so each printed figure is a running total over all lines and
                ' steps. This start/stop pair itself adds nothing.
                sw1.Start()
                sw1.Stop()
                Debug.Print("1:" & sw1.ElapsedMilliseconds)

                '変換対象なら変換を行う=====================
                sw1.Start()
                For i = 0 To UBound(FieldParamArr)
                    ' Field numbers are 1-based, so "1,3" hashes columns 0 and 2. A non-numeric entry
                    ' or a number past the line's last field throws; Finally still closes both files,
                    ' so the lines written before it stay.
                    Dim n As Long = CDbl(FieldParamArr(i)) - 1
                    ' Duplicate field numbers hash twice. With "2,2" and TB11 "k", column 1
                    ' becomes the hash of (the hash of value&"k") & "k".
                    strArr(n) = SHA_CNV(strArr(n) & strPW)
                Next
                sw1.Stop()
                Debug.Print("2:" & sw1.ElapsedMilliseconds)

                sw1.Start()
                sw1.Stop()
                Debug.Print("3:" & sw1.ElapsedMilliseconds)

                sw1.Start()
                SW.WriteLine(String.Join(DELIMMITER, strArr))

                '件数カウント＆制限超え時中止
                Cnt = Cnt + 1
                ' Cnt is incremented after the write, so the 100th line is already in the output
                ' when the message appears. Exit Do then skips the Stop below, so sw1 is still
                ' running when Finally starts.
                If Cnt >= 100 Then
                    MsgBox("試用版の上限件数を超えましたので、処理を中断します。" & vbCrLf & vbCrLf & _
                           "製品版では件数に制限なく、処理が可能となります。", MsgBoxStyle.OkOnly + _
                           MsgBoxStyle.Exclamation, " おしらせ")
                    Exit Do
                End If
                sw1.Stop()
                Debug.Print("4:" & sw1.ElapsedMilliseconds)

            Loop
        Finally
            sw1.Start()
            'ファイルクローズ==================================
            SW.Close()
            sw1.Stop()
            Debug.Print("5:" & sw1.ElapsedMilliseconds)
            SR.Close()
        End Try
        sw2.Stop()
        ' sw2 spans the whole run, including any time a message box waited for the user.
        Debug.Print("6:" & sw2.ElapsedMilliseconds)
        '完了報告=========================================
        MsgBox(Cnt & " レコードの処理を完了しました", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "正常終了")
    End Sub

    '設定パターンは保存と読込=======================================================================================
    Public Sub Cb01_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cb01.SelectedIndexChanged
        ' The Visible check keeps list changes made before the form is shown from triggering a
        ' load.
        If Me.Visible Then
            Call Me.XMLload()
        End If
    End Sub
    '設定パターン保存
    Private Sub Bt10_Click(sender As Object, e As EventArgs) Handles Bt10.Click
        Call Me.XMLsave()
        ' Re-reading the folder makes a newly saved pattern name appear in the list.
        Call Me.GetConfig()
    End Sub
    Private Sub Bt11_Click(sender As Object, e As EventArgs) Handles Bt11.Click
        Dim F2 As New Form2
        F2.ShowDialog()
    End Sub


    '変換パラメータ============================================================================================


    'ファイル参照処理====================================================================
    Private Sub Bt20_Click(sender As Object, e As EventArgs) Handles Bt20.Click
        Dim dialog As OpenFileDialog = New OpenFileDialog
        dialog.Title = "読込ファイルを選択"
        ' An empty box is rewritten to "C:\" even if the dialog is cancelled. For that root path,
        ' GetDirectoryName returns Nothing and GetFileName returns an empty name.
        If Me.TB20.Text = "" Then
            Me.TB20.Text = "C:\"
        End If
        dialog.InitialDirectory = Path.GetDirectoryName(Me.TB20.Text)
        dialog.FileName = Path.GetFileName(Me.TB20.Text)

        ' Tab-delimited mode offers .txt files first, comma mode .csv.
        If Me.CheckBox3.Checked = True Then
            dialog.Filter = "txtファイル|*.txt|すべてのファイル|*.*"
        Else
            dialog.Filter = "csvファイル|*.csv|すべてのファイル|*.*"
        End If


        If dialog.ShowDialog() = DialogResult.OK Then
            Me.TB20.Text = dialog.FileName
        End If
        dialog.Dispose()
    End Sub
    '出力パラメータ
    Private Sub Bt21_Click(sender As Object, e As EventArgs) Handles Bt21.Click
        Dim dialog As SaveFileDialog = New SaveFileDialog
        dialog.Title = "出力ファイルを指定"
        ' This follows the same empty-box and filter rules as the input picker.
        If Me.TB21.Text = "" Then
            Me.TB21.Text = "C:\"
        End If
        dialog.InitialDirectory = Path.GetDirectoryName(Me.TB21.Text)
        dialog.FileName = Path.GetFileName(Me.TB21.Text)

        If Me.CheckBox3.Checked = True Then
            dialog.Filter = "txtファイル|*.txt|すべてのファイル|*.*"
        Else
            dialog.Filter = "csvファイル|*.csv|すべてのファイル|*.*"
        End If

        If (dialog.ShowDialog() = DialogResult.OK) Then
            Me.TB21.Text = dialog.FileName
        End If
        dialog.Dispose()
    End Sub


    'XMLファイル処理==========================================================================================
    Private Function SHA_CNV(prm1 As String) As String
        Dim strOUT As String = ""
        Dim bytes As Byte(), bytesOUT As Byte()
        ' The calls are late-bound on the objects created in the convert handler, and the whole
        ' salted string is encoded as UTF-8.
        bytes = objUTF8.GetBytes(prm1)
        bytesOUT = objSHA.ComputeHash(bytes)
        For c As Integer = 0 To UBound(bytesOUT)
            ' Each byte is padded to two hex digits: 10 gives "A", then "0A", kept as "0A"; 255
            ' gives "0FF", trimmed to "FF".
            strOUT = strOUT & Strings.Right("0" & Hex(bytesOUT(c)), 2)
        Next

        ' A SHA1 result is 40 characters and a SHA256 result is 64.
        Return LCase(strOUT)
    End Function

    '設定ファイル一覧取得
    Public Sub GetConfig()
        ' Only .cxml files are listed. Names are shown without the extension, which XMLsave and
        ' XMLload add back.
        Dim configList() As String = Directory.GetFiles(confPath, "*.cxml")

        Me.Cb01.Items.Clear()
        For Each file In configList
            Me.Cb01.Items.Add(Path.GetFileNameWithoutExtension(file))
        Next
    End Sub
    '設定ファイル保存処理
    Public Sub XMLsave()
        ' With no pattern name typed or selected, nothing is saved and no message is shown.
        If Me.Cb01.Text = "" Then
            Exit Sub
        End If
        ' Saving under an existing name overwrites that pattern.
        Dim configPath As String = confPath & "\" & Me.Cb01.Text & ".cxml"
        Dim config = New ConfigXML
        config.hsh = Me.Cb02.Text
        config.fld = Me.TB10.Text
        config.slt = Me.TB11.Text
        config.inp = Me.TB20.Text
        config.exp = Me.TB21.Text
        config.cb1 = Me.CheckBox1.Checked
        config.cb3 = Me.CheckBox3.Checked

        Dim XMLst As XmlSerializer = New XmlSerializer(GetType(ConfigXML))
        ' The file is written as UTF-8 without BOM, matching the reader in XMLload.
        Dim myStreamWriter As New System.IO.StreamWriter(configPath, False, New System.Text.UTF8Encoding(False))
        XMLst.Serialize(myStreamWriter, config)
        myStreamWriter.Close()

        Call MsgBox("【" & Me.Cb01.Text & "】" & " " & "設定をパターン保存しました。", MsgBoxStyle.Information)
    End Sub
    '設定ファイル読込処理
    Public Sub XMLload()
        ' The path is built from the Cb01 text exactly as XMLsave builds it.
        Dim configPath As String = confPath & "\" & Me.Cb01.Text & ".cxml"
        Dim XMLst As XmlSerializer = New XmlSerializer(GetType(ConfigXML))

        'ファイルを開く
        Dim myStreamReader As New System.IO.StreamReader(configPath, New System.Text.UTF8Encoding(False))
        'XMLファイルから読み込み、逆シリアル化
        Dim config As ConfigXML = CType(XMLst.Deserialize(myStreamReader), ConfigXML)
        '閉じる
        myStreamReader.Close()

        ' These assignments reverse the XMLsave mapping, so both lists must change together with
        ' ConfigXML.
        Me.Cb02.Text = config.hsh
        Me.TB10.Text = config.fld
        Me.TB11.Text = config.slt
        Me.TB20.Text = config.inp
        Me.TB21.Text = config.exp
        Me.CheckBox1.Checked = config.cb1
        Me.CheckBox3.Checked = config.cb3

    End Sub

End Class
