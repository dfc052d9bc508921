''' <summary>
''' Holds settings as public fields: hash text, position, salt, input and output folders, and three
''' flags.
''' </summary>
Public Class ConfigXML
    Public hsh As String    'ハッシュテキスト
    Public fld As String    'ポジション
    Public slt As String    'ソルト
    Public inp As String    '入力フォルダ
    Public exp As String    '出力フォルダ
    Public cb1 As Boolean
    Public cb2 As Boolean
    Public cb3 As Boolean
End Class
