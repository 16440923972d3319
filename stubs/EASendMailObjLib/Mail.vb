' Stand-in for the EASendMail component's EASendMailObjLib.Mail: only the members that
' Common.SendMailByEASendMail calls. The licence check stays in force: no licence code is valid
' here, so SendMail always fails with "invalid licence code" and sends nothing.
Namespace EASendMailObjLib
    Public Class Mail
        Private lastError As String = ""
        Public Property LicenseCode As String = ""
        Public Property ServerAddr As String = ""
        Public Property ServerPort As Integer = 25
        Public Property FromAddr As String = ""
        Public Property UserName As String = ""
        Public Property Password As String = ""
        Public Property Subject As String = ""
        Public Property BodyText As String = ""
        Public Property SSL_starttls As Boolean

        Public Function AddRecipientEx(ByVal addr As String, ByVal kind As Integer) As Integer
            Return 0
        End Function

        Public Function AddAttachment(ByVal path As String) As Integer
            Return 0
        End Function

        Public Function SSL_init() As Integer
            Return 0
        End Function

        ''' <summary>Returns 0 when sent; any licence code is refused, so this returns -1.</summary>
        Public Function SendMail() As Integer
            lastError = "The license code """ & LicenseCode & """ is invalid."
            Return -1
        End Function

        Public Function GetLastErrDescription() As String
            Return lastError
        End Function
    End Class
End Namespace
