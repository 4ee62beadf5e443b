Public Module BizGlobalModule
    ' The newest OTP sent to each customer for each OTP type, keyed "customerId|otpType".
    Private ReadOnly SentOtps As New Dictionary(Of String, String)

    ' Makes a new numeric OTP for the customer and type (it replaces the one before), sends it to
    ' the registered email (media 2 and 3) and mobile (media 1 and 3), and returns the message that
    ' the page shows.
    Public Function SendOTP(ByVal customerId As Integer, ByVal otpType As String, ByVal media As Integer) As String
        Dim proxyAuth As New MelleLio.WsHelpDesk.Proxy.AuthenticationClient
        Dim randomBytes(3) As Byte
        Using random As New System.Security.Cryptography.RNGCryptoServiceProvider()
            random.GetBytes(randomBytes)
        End Using
        Dim otp As String = (BitConverter.ToUInt32(randomBytes, 0) Mod 1000000UI).ToString("000000")
        Using message As New System.Net.Mail.MailMessage()
            If media <> 1 Then
                Dim dsEmailID As DataSet = proxyAuth.getEmailID(CStr(customerId))
                If dsEmailID.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(dsEmailID.Tables(0).Rows(0).Item(0)) Then message.To.Add(CStr(dsEmailID.Tables(0).Rows(0).Item(0)))
            End If
            Dim mobile As String = If(media <> 2, proxyAuth.GetMobileNo(CStr(customerId)), String.Empty)
            proxyAuth.Close()
            If mobile <> String.Empty Then message.To.Add(mobile & "@" & System.Configuration.ConfigurationManager.AppSettings("SmsGatewayDomain"))
            message.Subject = "Your OTP"
            message.Body = "Your OTP for resetting your password is " & otp & "."
            Using client As New System.Net.Mail.SmtpClient()
                client.Send(message)
            End Using
        End Using
        SyncLock SentOtps
            SentOtps(customerId & "|" & otpType) = otp
        End SyncLock
        Return "The OTP has been sent to your registered " & If(media = 1, "mobile number.", If(media = 2, "email ID.", "email ID and mobile number."))
    End Function

    ' True only when otp is the newest OTP sent to the login's customer for that type; an OTP that
    ' passes is spent. The other arguments are not used here.
    Public Function ValidateOTP(ByVal loginId As String, ByVal otp As String, ByVal otpType As String, ByVal reference As String, ByVal detail As String, ByVal request As System.Web.HttpRequest, ByVal remarks As String, ByVal channel As String) As Boolean
        Dim proxyAuth As New MelleLio.WsHelpDesk.Proxy.AuthenticationClient
        Dim dsloginID As DataSet = proxyAuth.GetLoginID(loginId)
        proxyAuth.Close()
        If dsloginID.Tables(0).Rows.Count = 0 Then Return False
        Dim key As String = dsloginID.Tables(0).Rows(0).Item("CustomerId").ToString & "|" & otpType
        SyncLock SentOtps
            If Not SentOtps.ContainsKey(key) OrElse SentOtps(key) <> otp Then Return False
            SentOtps.Remove(key)
        End SyncLock
        Return True
    End Function
End Module
