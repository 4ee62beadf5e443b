' Stand-in for the help-desk web service's AuthenticationClient proxy: the service can't be had
' here. It holds only the members that the Forgot Password page and BizGlobalModule call, and
' computes each answer from HelpDeskData.xml and its arguments.
Namespace MelleLio.WsHelpDesk.Proxy
    Public Class AuthenticationClient
        ' Where the login details go: 1 mobile, 2 email, 3 both.
        Public Function LoginDetailsMedia() As Integer
            Return CInt(Setting("Media"))
        End Function

        ' Counts one forgot-password attempt for the login and returns the attempts left, this one
        ' included: 0 once the attempts allowed are used up, -1 for a login that does not exist.
        ' The stand-in does not use attemptMode and requestInfo.
        Public Function GetForgotPwdAttempt(ByVal loginId As String, ByVal attemptMode As Integer, ByVal requestInfo As Object) As Integer
            SyncLock Store
                Dim customer As DataRow = FindCustomer("LoginId", loginId)
                If customer Is Nothing Then Return -1
                Dim allowed As Integer = CInt(Setting("AttemptsAllowed"))
                Dim used As Integer = CInt(customer("Attempts"))
                If used >= allowed Then Return 0
                customer("Attempts") = CStr(used + 1)
                Return allowed - used
            End SyncLock
        End Function

        Public Function GetLoginID(ByVal loginId As String) As DataSet
            Return CustomerDataSet("LoginId", loginId, "CustomerId", "LoginId")
        End Function

        Public Function getEmailID(ByVal customerId As String) As DataSet
            Return CustomerDataSet("CustomerId", customerId, "Email")
        End Function

        ' A DataSet of one table with those columns, holding the row of the customer whose column
        ' holds value, where there is one.
        Private Shared Function CustomerDataSet(ByVal column As String, ByVal value As String, ByVal ParamArray columns() As String) As DataSet
            Dim result As New DataSet()
            Dim table As DataTable = result.Tables.Add()
            For Each name As String In columns
                table.Columns.Add(name)
            Next
            SyncLock Store
                Dim customer As DataRow = FindCustomer(column, value)
                If customer IsNot Nothing Then table.Rows.Add(Array.ConvertAll(columns, Function(name) customer(name)))
            End SyncLock
            Return result
        End Function

        Public Function GetMobileNo(ByVal customerId As String) As String
            SyncLock Store
                Return Contact(FindCustomer("CustomerId", customerId), "Mobile")
            End SyncLock
        End Function

        ' True when the email (media 2 and 3) and the mobile (media 1 and 3) are the customer's own.
        Public Function IsClientEmailAvailable(ByVal customerId As String, ByVal emailId As String, ByVal mobileNo As String, ByVal media As Integer) As Boolean
            SyncLock Store
                Dim customer As DataRow = FindCustomer("CustomerId", customerId)
                If customer Is Nothing Then Return False
                If media <> 1 AndAlso Not String.Equals(Contact(customer, "Email"), emailId, StringComparison.OrdinalIgnoreCase) Then Return False
                Return media = 2 OrElse Contact(customer, "Mobile") = mobileNo
            End SyncLock
        End Function

        ' Sets a new random password for the login's customer and sends it to the email and/or the
        ' mobile, as the media says; returns the message that the page shows.
        Public Function forgotPassword(ByVal loginId As String, ByVal emailId As String, ByVal loginText As String, ByVal mobileNo As String, ByVal media As Integer) As String
            Dim password As String = NewPassword()
            SyncLock Store
                Dim customer As DataRow = FindCustomer("LoginId", loginId)
                If customer Is Nothing Then Return "Please Enter Valid Login ID"
                customer("Password") = password
            End SyncLock
            Send(emailId, mobileNo, media, "Your new password", "Dear " & loginText & ", your new password is " & password & ".")
            Return "Your new password has been sent to your registered " & If(media = 1, "mobile number.", If(media = 2, "email ID.", "email ID and mobile number."))
        End Function

        Private Shared Function NewPassword() As String
            Const letters As String = "ABCDEFGHJKLMNPQRSTUVWXYZabcdefghijkmnpqrstuvwxyz23456789"
            Dim bytes(9) As Byte
            Using random As New Security.Cryptography.RNGCryptoServiceProvider()
                random.GetBytes(bytes)
            End Using
            Dim password As New Text.StringBuilder()
            For Each b As Byte In bytes
                password.Append(letters(b Mod letters.Length))
            Next
            Return password.ToString()
        End Function

        ' Closes the proxy; the stand-in holds no connection.
        Public Sub Close()
        End Sub
    End Class
End Namespace
