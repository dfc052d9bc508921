' Stand-in for the COM registration of .NET's own classes, which Windows provides and this
' machine lacks: CreateObject finds each class below by its ProgId, and each is the real .NET
' class, so GetBytes and ComputeHash do the real work.
<System.Runtime.InteropServices.ProgId("System.Text.UTF8Encoding")>
Public Class ComUTF8Encoding
    Inherits System.Text.UTF8Encoding
End Class

<System.Runtime.InteropServices.ProgId("System.Security.Cryptography.SHA1Managed")>
Public Class ComSHA1Managed
    Inherits System.Security.Cryptography.SHA1Managed
End Class

<System.Runtime.InteropServices.ProgId("System.Security.Cryptography.SHA256Managed")>
Public Class ComSHA256Managed
    Inherits System.Security.Cryptography.SHA256Managed
End Class
