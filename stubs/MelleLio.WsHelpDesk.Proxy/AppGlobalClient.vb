' Stand-in for the help-desk web service's AppGlobalClient proxy: the service can't be had here.
' It holds only the members that the Forgot Password page calls, read from HelpDeskData.xml.
Namespace MelleLio.WsHelpDesk.Proxy
    Public Class AppGlobalClient
        Public Function GetPoweredBy() As String
            Return Setting("PoweredBy")
        End Function

        ' Closes the proxy; the stand-in holds no connection.
        Public Sub Close()
        End Sub
    End Class
End Namespace
