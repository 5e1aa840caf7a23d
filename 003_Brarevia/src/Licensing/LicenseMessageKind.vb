Namespace Licensing
''' <summary>
''' Selects the text that NetResize's constructor shows for a refused key or an expired one.
''' </summary>
Friend Enum LicenseMessageKind As Integer

    InvalidLicense = 0
    LicenseExpired = 1

End Enum
End Namespace
