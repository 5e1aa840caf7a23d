Imports Brarevia
Imports Licensing
Imports Interop

Public Class BrareviaTests

    ' The program's load (Main.Startup.vb formLoad_Load) with its placeholders: the licence is refused with a
    ' message box, Remove(54) passes, and Refresh then leaves bounds and fonts as they were.
    <Fact>
    Public Sub ThePlaceholdersAreRefusedAndRefreshResizesNothing()
        Using form As New Form(), d As New Dialogs()
            Dim panel As New Panel With {.Bounds = New Rectangle(10, 20, 100, 50)}
            Dim button As New Ctl3d.Ctl3dPushButton With {.Bounds = New Rectangle(10, 80, 60, 30)}
            form.ClientSize = New Size(400, 300)
            form.Controls.Add(panel)
            form.Controls.Add(button)
            Dim caption As Font = button.FontCaption

            Dim resize As New NetResize(form, "<COMPANY_ID>", "<LICENSE_EMAIL>", "<SECURITY_CODE>")
            resize.FontResize = True
            resize.ExcludedControls.Remove(54)
            resize.AddControlPropertyHeight(panel, "Height")
            resize.AddControlPropertyWidth(panel, "Width")
            resize.AddControlPropertyFont(button, "FontCaption")
            form.ClientSize = New Size(800, 600)
            resize.Refresh()

            Assert.Equal({LicenseMessages.GetLicenseMessage(LicenseMessageKind.InvalidLicense)}, d.Texts)
            Assert.Equal(0, resize.ExcludedControls.Count)
            Assert.Equal(New Rectangle(10, 20, 100, 50), panel.Bounds)
            Assert.Equal(New Rectangle(10, 80, 60, 30), button.Bounds)
            Assert.Same(caption, button.FontCaption)
        End Using
    End Sub

    ' A key of the wrong length, and one whose last character is no check digit (those are the first
    ' ten letters of the alphabet), are refused before the key's hash is built: with no names set,
    ' building it would throw.
    <Fact>
    Public Sub ValidateKeyRefusesAWrongLengthAndAWrongCheckDigit()
        Dim key As New LicenseKey()
        Dim keyType As LicenseKey.LicenseType
        Dim expired As Boolean
        Dim days As Integer
        Assert.False(key.ValidateKey(New String("A"c, 24), keyType, expired, days))
        Assert.False(key.ValidateKey(New String("A"c, 24) & "Z", keyType, expired, days))
        Assert.Equal(LicenseKey.LicenseType.None, keyType)
        Assert.False(expired)
    End Sub

    <Fact>
    Public Sub InvalidAndExpiredLicencesHaveTheirOwnMessages()
        Dim invalid As String = LicenseMessages.GetLicenseMessage(LicenseMessageKind.InvalidLicense)
        Dim expired As String = LicenseMessages.GetLicenseMessage(LicenseMessageKind.LicenseExpired)
        Assert.NotEmpty(invalid)
        Assert.NotEmpty(expired)
        Assert.NotEqual(invalid, expired)
    End Sub
End Class
