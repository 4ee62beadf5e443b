Imports Xunit

' The page's jobs, through the page as host/run.sh serves it. Each test that confirms a login uses
' its own customer of the help-desk stand-in's data, whose attempts allowed are 3.
Public Class ForgotPasswordTests
    ''' <summary>
    ''' LastMailed matches this text and captures the word characters before the next full stop, so
    ''' in an OTP mail it yields just the digits.
    ''' </summary>
    Private Const OtpMailText As String = "OTP for resetting your password is "

    ''' <summary>
    ''' Each call builds a new PageBrowser, so each test runs in its own session with its own
    ''' cookie, then confirms the login as a user would.
    ''' </summary>
    Private Shared Function ConfirmedLogin(loginId As String) As PageBrowser
        Dim page As New PageBrowser()
        page.Open()
        page.Click("uxSubmit", "uxLoginID", loginId)
        Return page
    End Function

    <Fact>
    Public Sub OpenShowsCompanyNameAndPoweredBy()
        Dim page As New PageBrowser()
        page.Open()
        Assert.Matches("<title>\s*Contoso Bank\s*</title>", page.Html)
        Assert.Contains("<span id=""uxCompanyName""> Contoso Bank</span>", page.Html)
        Assert.Contains("<span id=""lblPoweredBy"">Powered by Contoso Help Desk</span>", page.Html)
        Assert.Contains("function onlyNumbers(event)", page.Html)
    End Sub

    <Theory>
    <InlineData("", "Please Enter login ID")>
    <InlineData("nobody", "Please Enter Valid Login ID")>
    <InlineData("erin", "You have exceeded the maximum number of attempts")>
    <InlineData("heidi", "Email Id/Mobile No. is not Registered.")>
    <InlineData("frank", "Email Id is not Registered.")>
    <InlineData("grace", "Mobile No. is not Registered.")>
    Public Sub ConfirmRefusesWhatItCannotServe(loginId As String, message As String)
        ' A refused confirm leaves the page at login entry, so the OTP box must be absent.
        Dim page As PageBrowser = ConfirmedLogin(loginId)
        Assert.Equal(message, page.Message)
        Assert.Null(page.Field("uxOTP"))
    End Sub

    <Fact>
    Public Sub ConfirmMasksContactsAndSendsOtp()
        Dim page As PageBrowser = ConfirmedLogin("alice")
        Assert.Contains("OTP", page.Message)
        ' Only the first character of the email and the last two digits of the mobile remain
        ' visible: 9876543210 shows as ********10.
        Assert.Equal("a****@contoso.test", page.Field("uxEmailID"))
        Assert.Equal("********10", page.Field("uxMobileNo"))
        Assert.NotNull(page.Field("uxOTP"))
        Assert.Null(page.Field("uxLoginID"))
        ' The masked email fails the email validator: were it on, a browser would not post Submit.
        Assert.Contains("RegularExpressionValidator2.enabled = ""False""", page.Html)
        ' SendOTP reduces four random bytes modulo 1000000 and pads to "000000", so the value is
        ' always six digits.
        Assert.Matches("^\d{6}$", PageBrowser.LastMailed("alice@contoso.test", OtpMailText))
        ' One message goes to both the email and the mobile's gateway address, so both must carry
        ' the same OTP.
        Assert.Equal(PageBrowser.LastMailed("alice@contoso.test", OtpMailText), PageBrowser.LastMailed("9876543210@sms.contoso.test", OtpMailText))
    End Sub

    <Fact>
    Public Sub SubmitOtpChecksItAndMailsNewPassword()
        Dim page As PageBrowser = ConfirmedLogin("bob")
        page.Click("btnSubmit")
        Assert.Equal("Enter OTP.", page.Message)
        Dim otp As String = PageBrowser.LastMailed("bob@contoso.test", OtpMailText)
        ' Picking whichever of 000000 and 111111 differs from the real OTP guarantees a wrong
        ' guess.
        page.Click("btnSubmit", "uxOTP", If(otp = "000000", "111111", "000000"))
        Assert.Equal("The OTP that you submitted is not valid. Please submit a valid OTP.", page.Message)
        ' The wrong guess did not spend the OTP, because ValidateOTP removes an entry only when it
        ' matches.
        page.Click("btnSubmit", "uxOTP", otp)
        Assert.Equal("Your new password has been sent to your registered email ID and mobile number.", page.Message)
        Assert.Equal("", page.Field("uxLoginID"))
        Assert.Null(page.Field("uxOTP"))
        ' NewPassword draws only letters and digits, so the \w+ capture takes the whole
        ' ten-character password.
        Dim password As String = PageBrowser.LastMailed("bob@contoso.test", "new password is ")
        Assert.NotNull(password)
        Assert.NotEqual("Bob@123", password)
    End Sub

    <Fact>
    Public Sub ResendOtpReplacesTheFirst()
        Dim page As PageBrowser = ConfirmedLogin("carol")
        Dim first As String = PageBrowser.LastMailed("carol@contoso.test", OtpMailText)
        page.Click("uxSendOtp")
        Dim second As String = PageBrowser.LastMailed("carol@contoso.test", OtpMailText)
        Assert.Contains("OTP", page.Message)
        Assert.NotEqual(first, second)
        ' The resend overwrote the stored OTP under the same customer and type key, so the first
        ' one no longer matches.
        page.Click("btnSubmit", "uxOTP", first)
        Assert.Equal("The OTP that you submitted is not valid. Please submit a valid OTP.", page.Message)
        page.Click("btnSubmit", "uxOTP", second)
        Assert.StartsWith("Your new password has been sent", page.Message)
    End Sub

    <Fact>
    Public Sub ResetGoesBackToLoginEntry()
        Dim page As PageBrowser = ConfirmedLogin("dave")
        ' After reset, the login field is back and empty and the OTP step is gone.
        page.Click("btnclear")
        Assert.Equal("", page.Field("uxLoginID"))
        Assert.Null(page.Field("uxOTP"))
        Assert.NotNull(page.Field("uxSubmit"))
    End Sub
End Class
