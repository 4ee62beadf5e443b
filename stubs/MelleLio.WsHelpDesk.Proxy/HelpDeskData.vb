' Stand-in for the help-desk web service's data: the service can't be had here, so its proxy's
' stand-in works on HelpDeskData.xml, read once into a DataSet. What changes (attempts counted,
' new passwords) is kept in memory for the life of the process; the file is never written.
Namespace MelleLio.WsHelpDesk.Proxy
    Friend Module HelpDeskData
        Friend ReadOnly Store As DataSet = Load()

        Private Function Load() As DataSet
            Dim folder As String = IO.Path.GetDirectoryName(New Uri(GetType(HelpDeskData).Assembly.CodeBase).LocalPath)
            Dim data As New DataSet()
            data.ReadXml(IO.Path.Combine(folder, "HelpDeskData.xml"))
            Return data
        End Function

        Friend Function Setting(ByVal name As String) As String
            Return CStr(Store.Tables("Settings").Rows(0)(name))
        End Function

        ' The customer whose column holds value, or Nothing.
        Friend Function FindCustomer(ByVal column As String, ByVal value As String) As DataRow
            For Each customer As DataRow In Store.Tables("Customer").Rows
                If String.Equals(CStr(customer(column)), value, StringComparison.OrdinalIgnoreCase) Then Return customer
            Next
            Return Nothing
        End Function

        ' A registered contact of the customer, String.Empty where there is none.
        Friend Function Contact(ByVal customer As DataRow, ByVal column As String) As String
            If customer Is Nothing OrElse IsDBNull(customer(column)) Then Return String.Empty
            Return CStr(customer(column))
        End Function

        ' Sends a message through System.Net.Mail (Web.config's mailSettings) to the email and/or the
        ' mobile, as the media says (1 mobile, 2 email, 3 both); a mobile is addressed at the
        ' email-to-SMS gateway domain of appSettings SmsGatewayDomain.
        Friend Sub Send(ByVal emailId As String, ByVal mobileNo As String, ByVal media As Integer, ByVal subject As String, ByVal body As String)
            Using message As New Net.Mail.MailMessage()
                If media <> 1 AndAlso emailId <> String.Empty Then message.To.Add(emailId)
                If media <> 2 AndAlso mobileNo <> String.Empty Then message.To.Add(mobileNo & "@" & Configuration.ConfigurationManager.AppSettings("SmsGatewayDomain"))
                message.Subject = subject
                message.Body = body
                Using client As New Net.Mail.SmtpClient()
                    client.Send(message)
                End Using
            End Using
        End Sub
    End Module
End Namespace
