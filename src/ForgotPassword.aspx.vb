Imports System.Configuration
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.HtmlControls
Imports MelleLio.WsHelpDesk.Proxy

''' <summary>
''' Lets a user who forgot their password get it reset after proving control of their registered
''' email or mobile through a one-time password. uxSubmit_Click runs first: it checks the attempt
''' count for the typed login ID, looks up the customer, masks the email and mobile for display, and
''' keeps the raw values in Session under the ForgotPwd keys. It then sends an OTP and switches the
''' form to OTP entry. btnSubmit_Click checks the OTP and passes those Session values to the reset
''' call, while uxSendOtp_Click re-sends the OTP and clear() wipes the Session keys and restores the
''' first-step layout. Media picks the delivery channel: 1 is mobile, 2 is email and 3 is both.
''' </summary>
Public Class ForgotPassword
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents dynamicStyleSheet As Global.System.Web.UI.HtmlControls.HtmlLink
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents uxCompanyName As Global.System.Web.UI.WebControls.Label
    Protected WithEvents uxLoginID As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxloginIdView As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents uxEmailID As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxhdEmailID As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents RegularExpressionValidator2 As Global.System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents uxemailview As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents uxMobileNo As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxhdMobileNo As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents uxmobilelview As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents uxOTP As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxSendOtp As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxOTPView As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents uxSubmit As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnSubmit As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnclear As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxcustomerID As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents uxhdLoginId As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents uxMessageInfo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblPoweredBy As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Shared, so one value serves every instance of the page; Page_Load overwrites it from the
    ''' service on each request, so the initial 3 only lasts until the first load.
    ''' </summary>
    Public Shared Media As Integer = 3
    Private SignInPwd As String = String.Empty
    Private TransactionPwd As String = String.Empty
    ''' <summary>
    ''' Created with each page instance and closed in Page_Unload, so every service call in this
    ''' class must happen within the same request.
    ''' </summary>
    Private proxyAuth As New AuthenticationClient
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The configured name is prefixed with a space and used for both the label and the browser
        ' title; without the setting, " Internet Banking" is used.
        If Not System.Configuration.ConfigurationManager.AppSettings("CompanyName") Is Nothing Then
            uxCompanyName.Text = " " & System.Configuration.ConfigurationManager.AppSettings("CompanyName")
            Me.Title = uxCompanyName.Text
        Else
            uxCompanyName.Text = " Internet Banking"
            Me.Title = uxCompanyName.Text
        End If
        ' Runs on postbacks too, before the click handlers, so the handlers and clear() always see
        ' the channel the service currently reports.
        Media = CInt(proxyAuth.LoginDetailsMedia())
        If Not IsPostBack Then
            Dim objAppGlobal As New AppGlobalClient
            lblPoweredBy.Text = objAppGlobal.GetPoweredBy
            objAppGlobal.Close()
            If Not IsPostBack Then
                If Not String.IsNullOrEmpty(CStr(Session("Theme"))) Then
                    dynamicStyleSheet.Href = "css/StyleSheet.css"
                Else
                    dynamicStyleSheet.Href = "css/StyleSheet.css"
                End If
                ' Only Media 1 and 2 change the panels here; for 3 the markup's default visibility
                ' stands, unlike clear(), which shows both panels for 3.
                If Media = 1 Then
                    uxmobilelview.Visible = True
                    uxemailview.Visible = False
                ElseIf Media = 2 Then
                    uxmobilelview.Visible = False
                    uxemailview.Visible = True
                End If
            End If
        End If
    End Sub
    Protected Sub Page_Unload(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Unload
        proxyAuth.Close()
    End Sub
    ''' <summary>
    ''' Returns the form to the login-ID step: it clears the inputs, hides the OTP controls,
    ''' re-enables the fields and validator, and drops every ForgotPwd Session key. A later OTP
    ''' check or reset therefore cannot reuse the earlier lookup.
    ''' </summary>
    Protected Sub clear()
        uxLoginID.Text = String.Empty
        uxEmailID.Text = String.Empty
        uxMessageInfo.Text = String.Empty
        btnSubmit.Enabled = True
        uxMobileNo.Text = String.Empty
        uxOTP.Text = String.Empty
        uxOTPView.Visible = False
        uxSubmit.Visible = True
        btnSubmit.Visible = False
        uxSendOtp.Visible = False
        uxLoginID.Enabled = True
        uxEmailID.Enabled = True
        RegularExpressionValidator2.Enabled = True
        uxMobileNo.Enabled = True
        uxcustomerID.Value = Nothing
        Session.Remove("ForgotPwdCustomerId")
        Session.Remove("ForgotPwdLoginId")
        Session.Remove("ForgotPwdEmailId")
        Session.Remove("ForgotPwdMobileNo")
        uxloginIdView.Visible = True
        If Media = 1 Then
            uxmobilelview.Visible = True
            uxemailview.Visible = False
        ElseIf Media = 2 Then
            uxmobilelview.Visible = False
            uxemailview.Visible = True
        ElseIf Media = 3 Then
            uxmobilelview.Visible = True
            uxemailview.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Only blanks the three text boxes and re-enables btnSubmit; Session values and panel
    ''' visibility are left as they are.
    ''' </summary>
    Protected Sub clearforgot()
        uxLoginID.Text = String.Empty
        uxEmailID.Text = String.Empty
        btnSubmit.Enabled = True
        uxMobileNo.Text = String.Empty
    End Sub
    Protected Sub btnclear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclear.Click
        clear()
    End Sub
    ''' <summary>
    ''' Second step: this expects uxSubmit_Click to have already filled the ForgotPwd Session keys
    ''' for the same login.
    ''' </summary>
    Protected Sub btnSubmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSubmit.Click
        Dim result As String
        Try
            If String.IsNullOrEmpty(uxOTP.Text) Then
                uxMessageInfo.Visible = True
                uxMessageInfo.Text = "Enter OTP."
                Exit Sub
            End If
            ' The OTP is checked against the login ID still held in the text box, which
            ' uxSubmit_Click hid but did not clear.
            If BizGlobalModule.ValidateOTP(uxLoginID.Text, uxOTP.Text, 1, "", "", Request, "", "") Then
                ' The reset uses the unmasked email and mobile from Session rather than the
                ' starred text boxes, together with the typed login ID and the current Media.
                result = proxyAuth.forgotPassword(CStr(Session("ForgotPwdLoginId")), CStr(Session("ForgotPwdEmailId")), uxLoginID.Text, CStr(Session("ForgotPwdMobileNo")), Media)
                ' The form is reset before the result is shown, so the service's message stays
                ' visible while the Session state is already gone.
                clear()
                uxMessageInfo.Visible = True
                uxMessageInfo.Text = result
            Else
                uxMessageInfo.Visible = True
                uxMessageInfo.Text = "The OTP that you submitted is not valid. Please submit a valid OTP."
            End If
        Catch ex As Exception
            uxMessageInfo.Visible = True
            uxMessageInfo.Text = ex.Message
        End Try
    End Sub
    Private Sub uxSubmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxSubmit.Click
        Try
            If Not String.IsNullOrEmpty(uxLoginID.Text) Then
                ' The attempt count decides the branch: 0 means attempts are exhausted, a positive
                ' count continues, and a negative count is reported as an invalid login ID.
                Dim attemptNo As Integer = proxyAuth.GetForgotPwdAttempt(uxLoginID.Text, 0, Nothing)
                If attemptNo = 0 Then
                    uxMessageInfo.Visible = True
                    uxMessageInfo.Text = "You have exceeded the maximum number of attempts"
                    Exit Sub
                ElseIf attemptNo > 0 Then
                    Dim dsloginID As DataSet = proxyAuth.GetLoginID(uxLoginID.Text)
                    Dim custId As String
                    Dim loginId As String = String.Empty
                    Dim EmailId, mobile As String
                    custId = String.Empty
                    ' Only the first row is read; if the lookup returns no rows, the Session keys
                    ' keep whatever they held before.
                    If dsloginID.Tables.Count > 0 AndAlso dsloginID.Tables(0).Rows.Count > 0 Then
                        custId = dsloginID.Tables(0).Rows(0).Item("CustomerId").ToString
                        loginId = dsloginID.Tables(0).Rows(0).Item("LoginId").ToString
                        Session("ForgotPwdCustomerId") = custId
                        Session("ForgotPwdLoginId") = loginId
                    End If

                    'Traversal of email address  to insert "*".
                    Dim dsEmailID As DataSet
                    dsEmailID = proxyAuth.getEmailID(CStr(Session("ForgotPwdCustomerId")))

                    If Not dsEmailID Is Nothing AndAlso dsEmailID.Tables.Count > 0 AndAlso dsEmailID.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(dsEmailID.Tables(0).Rows(0).Item(0)) Then

                        EmailId = CStr(dsEmailID.Tables(0).Rows(0).Item(0))

                        EmailId = EmailId.Substring(0, 1) & StrDup(EmailId.IndexOf("@") - 1, "*") & EmailId.Substring(EmailId.IndexOf("@"), EmailId.Length - EmailId.IndexOf("@"))
                        uxEmailID.Text = EmailId
                        ' Session keeps the unmasked address for the later reset and availability
                        ' check; the text box only ever shows the masked form.
                        Session("ForgotPwdEmailId") = CStr(dsEmailID.Tables(0).Rows(0).Item(0))

                    Else
                        uxEmailID.Text = String.Empty
                        Session("ForgotPwdEmailId") = String.Empty
                    End If


                    'Traversal of mobile number to insert "*".
                    mobile = proxyAuth.GetMobileNo(CStr(Session("ForgotPwdCustomerId")))
                    If mobile <> String.Empty And mobile.Length > 2 Then
                        Session("ForgotPwdMobileNo") = mobile
                        ' All but the last two digits are starred, e.g. "9876543210" (length 10)
                        ' gives StrDup(8,"*") & "10" = "********10". Numbers of two characters or
                        ' fewer are treated as not registered.
                        mobile = StrDup(mobile.Length - 2, "*") & mobile.Substring(mobile.Length - 2, 2)
                        uxMobileNo.Text = mobile
                    Else
                        uxMobileNo.Text = String.Empty
                        Session("ForgotPwdMobileNo") = String.Empty
                    End If

                    ' The checks run in order. For Media 3 with email present but no mobile, the
                    ' first two pass and the third reports the mobile missing, so Media 3 needs
                    ' both. Media 1 only needs a mobile and Media 2 only an email.
                    If (Media = 3 AndAlso String.IsNullOrEmpty(uxEmailID.Text) AndAlso String.IsNullOrEmpty(uxMobileNo.Text)) Then
                        uxMessageInfo.Visible = True
                        uxMessageInfo.Text = "Email Id/Mobile No. is not Registered."
                        Exit Sub

                    End If
                    If (Media <> 1 AndAlso String.IsNullOrEmpty(uxEmailID.Text)) Then
                        uxMessageInfo.Visible = True
                        uxMessageInfo.Text = "Email Id is not Registered."
                        Exit Sub
                    End If
                    If (Media <> 2 AndAlso String.IsNullOrEmpty(uxMobileNo.Text)) Then
                        uxMessageInfo.Visible = True
                        uxMessageInfo.Text = "Mobile No. is not Registered."
                        Exit Sub
                    End If

                    ' The service confirms the raw contact details belong to this customer on the
                    ' chosen channel before any OTP is sent.
                    If proxyAuth.IsClientEmailAvailable(custId, CStr(Session("ForgotPwdEmailId")), CStr(Session("ForgotPwdMobileNo")), Media) = True Then
                        Dim sendOTPresult As String = BizGlobalModule.SendOTP(CInt(custId), "1", Media)
                        uxMessageInfo.Visible = True
                        uxMessageInfo.Text = sendOTPresult
                        ' Success is judged only by the service's text containing "OTP" in any
                        ' case. On success the form switches to OTP entry and locks the contact
                        ' fields, so they can't change between sending and submitting.
                        If sendOTPresult.ToUpper.Contains("OTP") Then
                            uxSendOtp.Text = "ReSend OTP"
                            btnSubmit.Visible = True
                            uxSendOtp.Visible = True
                            uxOTPView.Visible = True
                            uxSubmit.Visible = False
                            uxloginIdView.Visible = False
                            uxMobileNo.Enabled = False
                            uxEmailID.Enabled = False
                            RegularExpressionValidator2.Enabled = False


                        End If
                    Else
                        uxMessageInfo.Visible = True
                        uxMessageInfo.Text = "Please Enter Valid Credentials."
                        Exit Sub
                    End If
                Else
                    uxMessageInfo.Visible = True
                    uxMessageInfo.Text = "Please Enter Valid Login ID"
                End If
            Else
                uxMessageInfo.Visible = True
                uxMessageInfo.Text = "Please Enter login ID"
            End If
        Catch ex As Exception
            uxMessageInfo.Visible = True
            uxMessageInfo.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Re-sends to the customer stored by uxSubmit_Click and empties the OTP box so a stale code
    ''' isn't submitted; the Session contact details and the form layout stay unchanged.
    ''' </summary>
    Private Sub uxSendOtp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxSendOtp.Click
        Try

            uxOTP.Text = String.Empty

            Dim sendOTPresult As String = BizGlobalModule.SendOTP(CInt(Session("ForgotPwdCustomerId")), "1", Media)
            uxMessageInfo.Visible = True
            uxMessageInfo.Text = sendOTPresult

        Catch ex As Exception
            uxMessageInfo.Visible = True
            uxMessageInfo.Text = ex.Message
        End Try
    End Sub
End Class
