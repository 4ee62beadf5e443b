Option Strict On
Option Explicit On

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class forgotpassword_aspx
        Inherits Global.ForgotPassword

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()> _
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/ForgotPassword.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/ForgotPassword.aspx"
                dependencies(1) = "~/ForgotPassword.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlMeta
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlMeta()
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("charset", "utf-8")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlMeta
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlMeta()
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("http-equiv", "X-UA-Compatible")
            ctrl.Content = "IE=edge"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control4() As System.Web.UI.HtmlControls.HtmlMeta
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlMeta()
            ctrl.Name = "viewport"
            ctrl.Content = "width=device-width, initial-scale=1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As System.Web.UI.HtmlControls.HtmlTitle
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlTitle()
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("CONTOSO INTERNET BANKING"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As System.Web.UI.HtmlControls.HtmlLink
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlLink()
            ctrl.Href = "css/bootstrap.min.css"
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldynamicStyleSheet() As System.Web.UI.HtmlControls.HtmlLink
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlLink()
            dynamicStyleSheet = ctrl
            ctrl.Href = "css/StyleSheet.css"
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
            ctrl.ID = "dynamicStyleSheet"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlHead1() As System.Web.UI.HtmlControls.HtmlHead
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlHead("head")
            Head1 = ctrl
            ctrl.ID = "Head1"
            Dim charsetMeta As System.Web.UI.HtmlControls.HtmlMeta = __BuildControl__control2()
            Dim compatibleMeta, viewportMeta As System.Web.UI.HtmlControls.HtmlMeta
            Dim title As System.Web.UI.HtmlControls.HtmlTitle
            Dim bootstrapLink, styleSheetLink As System.Web.UI.HtmlControls.HtmlLink
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(charsetMeta)
            compatibleMeta = __BuildControl__control3()
            parser.AddParsedSubObject(compatibleMeta)
            viewportMeta = __BuildControl__control4()
            parser.AddParsedSubObject(viewportMeta)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <!-- The above 3 meta tags *must* come first in the head; any other head content must come *after* these tags -->" & vbCrLf & vbCrLf & "    "))
            title = __BuildControl__control5()
            parser.AddParsedSubObject(title)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <!-- Bootstrap -->" & vbCrLf & "    "))
            bootstrapLink = __BuildControl__control6()
            parser.AddParsedSubObject(bootstrapLink)
            styleSheetLink = __BuildControldynamicStyleSheet()
            parser.AddParsedSubObject(styleSheetLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 670, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlImage2() As System.Web.UI.WebControls.Image
            Dim ctrl As New System.Web.UI.WebControls.Image()
            Image2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image2"
            ctrl.ImageUrl = "~/images/Logo.png"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxCompanyName() As System.Web.UI.WebControls.Label
            Dim ctrl As New System.Web.UI.WebControls.Label()
            uxCompanyName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxCompanyName"
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxLoginID() As System.Web.UI.WebControls.TextBox
            Dim ctrl As New System.Web.UI.WebControls.TextBox()
            uxLoginID = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxLoginID"
            ctrl.CssClass = "form-control"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxloginIdView() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            uxloginIdView = ctrl
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "form-group ")
            ctrl.ID = "uxloginIdView"
            Dim loginBox As System.Web.UI.WebControls.TextBox
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    <label for=""login"">Login ID:</label>" & vbCrLf & "                                    "))
            loginBox = __BuildControluxLoginID()
            parser.AddParsedSubObject(loginBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    " & vbCrLf & "                                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxEmailID() As System.Web.UI.WebControls.TextBox
            Dim ctrl As New System.Web.UI.WebControls.TextBox()
            uxEmailID = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxEmailID"
            ctrl.ForeColor = System.Drawing.Color.Black
            ctrl.CssClass = "form-control"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxhdEmailID() As System.Web.UI.WebControls.HiddenField
            Dim ctrl As New System.Web.UI.WebControls.HiddenField()
            uxhdEmailID = ctrl
            ctrl.ID = "uxhdEmailID"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlRegularExpressionValidator2() As System.Web.UI.WebControls.RegularExpressionValidator
            Dim ctrl As New System.Web.UI.WebControls.RegularExpressionValidator()
            RegularExpressionValidator2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RegularExpressionValidator2"
            ctrl.ErrorMessage = "*"
            ctrl.Display = System.Web.UI.WebControls.ValidatorDisplay.None
            ctrl.ControlToValidate = "uxEmailID"
            ctrl.ForeColor = System.Drawing.Color.Red
            ctrl.ValidationExpression = "\w+([-+.']\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxemailview() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            uxemailview = ctrl
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "form-group")
            ctrl.ID = "uxemailview"
            Dim emailBox As System.Web.UI.WebControls.TextBox
            Dim emailHidden As System.Web.UI.WebControls.HiddenField
            Dim emailValidator As System.Web.UI.WebControls.RegularExpressionValidator
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    <label for=""password"">Email ID:</label>" & vbCrLf & "                                    "))
            emailBox = __BuildControluxEmailID()
            parser.AddParsedSubObject(emailBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                       "))
            emailHidden = __BuildControluxhdEmailID()
            parser.AddParsedSubObject(emailHidden)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                                    "))
            emailValidator = __BuildControlRegularExpressionValidator2()
            parser.AddParsedSubObject(emailValidator)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("label")
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("for", "password")
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Mobile Number:"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxMobileNo() As System.Web.UI.WebControls.TextBox
            Dim ctrl As New System.Web.UI.WebControls.TextBox()
            uxMobileNo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxMobileNo"
            ctrl.ForeColor = System.Drawing.Color.Black
            ctrl.CssClass = "form-control"
            ctrl.MaxLength = 10
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return onlyNumbers(event);")
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxhdMobileNo() As System.Web.UI.WebControls.HiddenField
            Dim ctrl As New System.Web.UI.WebControls.HiddenField()
            uxhdMobileNo = ctrl
            ctrl.ID = "uxhdMobileNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxmobilelview() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            uxmobilelview = ctrl
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "form-group")
            ctrl.ID = "uxmobilelview"
            Dim mobileLabel As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim mobileBox As System.Web.UI.WebControls.TextBox
            Dim mobileHidden As System.Web.UI.WebControls.HiddenField
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            mobileLabel = __BuildControl__control8()
            parser.AddParsedSubObject(mobileLabel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            mobileBox = __BuildControluxMobileNo()
            parser.AddParsedSubObject(mobileBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                     "))
            mobileHidden = __BuildControluxhdMobileNo()
            parser.AddParsedSubObject(mobileHidden)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " & vbCrLf & "                                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control9() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("label")
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("for", "password")
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Enter OTP:"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxOTP() As System.Web.UI.WebControls.TextBox
            Dim ctrl As New System.Web.UI.WebControls.TextBox()
            uxOTP = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxOTP"
            ctrl.ForeColor = System.Drawing.Color.Black
            ctrl.CssClass = "form-control"
            ctrl.MaxLength = 15
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return onlyNumbers(event);")
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 150px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxSendOtp() As System.Web.UI.WebControls.Button
            Dim ctrl As New System.Web.UI.WebControls.Button()
            uxSendOtp = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "btn btn-default"
            ctrl.ID = "uxSendOtp"
            ctrl.Text = "ReSend OTP"
            ctrl.CausesValidation = True
            ctrl.Visible = True
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 145px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxOTPView() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            uxOTPView = ctrl
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "form-group")
            ctrl.ID = "uxOTPView"
            ctrl.Visible = False
            Dim emailView, mobileView, otpLabel As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim otpBox As System.Web.UI.WebControls.TextBox
            Dim sendOtpButton As System.Web.UI.WebControls.Button
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                   "))
            emailView = __BuildControluxemailview()
            parser.AddParsedSubObject(emailView)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            mobileView = __BuildControluxmobilelview()
            parser.AddParsedSubObject(mobileView)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    <div class=""form-group"" >" & vbCrLf & "                                    "))
            otpLabel = __BuildControl__control9()
            parser.AddParsedSubObject(otpLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(670, 276, True))
            otpBox = __BuildControluxOTP()
            parser.AddParsedSubObject(otpBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""border: 0px;padding: 0px 0px 0px 10px;"" >" & vbCrLf & "                                                "))
            sendOtpButton = __BuildControluxSendOtp()
            parser.AddParsedSubObject(sendOtpButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    </table>" & vbCrLf & "                                     </div>" & vbCrLf & "                                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxSubmit() As System.Web.UI.WebControls.Button
            Dim ctrl As New System.Web.UI.WebControls.Button()
            uxSubmit = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "btn btn-default"
            ctrl.ID = "uxSubmit"
            ctrl.Text = "Confirm"
            ctrl.CausesValidation = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnSubmit() As System.Web.UI.WebControls.Button
            Dim ctrl As New System.Web.UI.WebControls.Button()
            btnSubmit = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "btn btn-default"
            ctrl.ID = "btnSubmit"
            ctrl.Text = "Submit"
            ctrl.CausesValidation = True
            ctrl.Visible = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnclear() As System.Web.UI.WebControls.Button
            Dim ctrl As New System.Web.UI.WebControls.Button()
            btnclear = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "btn btn-default"
            ctrl.ID = "btnclear"
            ctrl.Text = "Reset"
            ctrl.CausesValidation = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxcustomerID() As System.Web.UI.WebControls.HiddenField
            Dim ctrl As New System.Web.UI.WebControls.HiddenField()
            uxcustomerID = ctrl
            ctrl.ID = "uxcustomerID"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxhdLoginId() As System.Web.UI.WebControls.HiddenField
            Dim ctrl As New System.Web.UI.WebControls.HiddenField()
            uxhdLoginId = ctrl
            ctrl.ID = "uxhdLoginId"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control7() As System.Web.UI.HtmlControls.HtmlForm
            Dim ctrl As New System.Web.UI.HtmlControls.HtmlForm()
            Dim loginView, otpView As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim confirmButton, submitButton, clearButton As System.Web.UI.WebControls.Button
            Dim customerHidden, loginHidden As System.Web.UI.WebControls.HiddenField
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                               " & vbCrLf & "                                "))
            loginView = __BuildControluxloginIdView()
            parser.AddParsedSubObject(loginView)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                               " & vbCrLf & "                                "))
            otpView = __BuildControluxOTPView()
            parser.AddParsedSubObject(otpView)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                                "))
            confirmButton = __BuildControluxSubmit()
            parser.AddParsedSubObject(confirmButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            submitButton = __BuildControlbtnSubmit()
            parser.AddParsedSubObject(submitButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            clearButton = __BuildControlbtnclear()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            customerHidden = __BuildControluxcustomerID()
            parser.AddParsedSubObject(customerHidden)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            loginHidden = __BuildControluxhdLoginId()
            parser.AddParsedSubObject(loginHidden)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxMessageInfo() As System.Web.UI.WebControls.Label
            Dim ctrl As New System.Web.UI.WebControls.Label()
            uxMessageInfo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxMessageInfo"
            ctrl.Text = "Label"
            ctrl.Width = New System.Web.UI.WebControls.Unit(526.0R, System.Web.UI.WebControls.UnitType.Pixel)
            ctrl.Font.Bold = True
            ctrl.ForeColor = System.Drawing.Color.Red
            ctrl.Visible = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblPoweredBy() As System.Web.UI.WebControls.Label
            Dim ctrl As New System.Web.UI.WebControls.Label()
            lblPoweredBy = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblPoweredBy"
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As forgotpassword_aspx)
            __ctrl.Theme = "bank_theme1"
            Me.InitializeCulture()
            Dim head As System.Web.UI.HtmlControls.HtmlHead
            Dim logo As System.Web.UI.WebControls.Image
            Dim companyName As System.Web.UI.WebControls.Label
            Dim form As System.Web.UI.HtmlControls.HtmlForm
            Dim messageInfo, poweredBy As System.Web.UI.WebControls.Label
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & "    <!-- NAVBAR -->" & vbCrLf & "    <nav class=""navbar navbar-inverse"">" & vbCrLf & "        <div class=""container"">" & vbCrLf & "            <div class=""navbar-header"">" & vbCrLf & "                <a class=""navbar-brand"" >" & vbCrLf & "                  "))
            logo = __BuildControlImage2()
            parser.AddParsedSubObject(logo)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                 "))
            companyName = __BuildControluxCompanyName()
            parser.AddParsedSubObject(companyName)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(946, 469, True))
            form = __BuildControl__control7()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
            messageInfo = __BuildControluxMessageInfo()
            parser.AddParsedSubObject(messageInfo)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1415, 1082, True))
            poweredBy = __BuildControllblPoweredBy()
            parser.AddParsedSubObject(poweredBy)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        <br />" & vbCrLf & "                        BankSuite - Copyright © 2019 by Contoso Solutions" & vbCrLf & "                       " & vbCrLf & "                    </p>" & vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1973278355
        End Function

        <DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
