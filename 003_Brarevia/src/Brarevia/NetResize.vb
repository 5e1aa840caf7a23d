Option Explicit On

Namespace Brarevia

''' <summary>
''' Records each control's bounds and font once, at construction, and Refresh scales them by the
''' ratio of the form's current client size to the size recorded then; properties registered by name
''' scale the same way from their values at registration.
''' </summary>
Public Class NetResize

    Private Enum PropertyKind
        Width
        Height
        Font
    End Enum

    ' A property registered by name, with its value when it was registered.
    Private Class ControlProperty
        Public oControl As Object
        Public oInfo As Reflection.PropertyInfo
        Public oOriginal As Object
        Public nKind As PropertyKind
    End Class

    Private frmForm As Form
    Private blnLicensed As Boolean = False
    Private blnFontResize As Boolean = False
    Private colExcludedControls As New ExcludedControls
    Private szOriginalClient As Size
    ''' <summary>
    ''' Keyed by control and filled at construction; Refresh always scales from these stored values,
    ''' so calling it repeatedly does not compound the scaling.
    ''' </summary>
    Private colBounds As New Dictionary(Of Control, Rectangle)
    Private colFonts As New Dictionary(Of Control, Font)
    Private colProperties As New List(Of ControlProperty)

    ''' <summary>
    ''' The form is recorded only when the key validates and has not expired; otherwise a message
    ''' box is shown, blnLicensed stays False and every later Refresh returns at once.
    ''' </summary>
    Public Sub New(ByVal oForm As Form, ByVal sCompanyId As String, ByVal sEmailAddress As String, ByVal sSecurityCode As String)
        Dim oKey As New Licensing.LicenseKey
        Dim nKeyType As Licensing.LicenseKey.LicenseType
        Dim bExpired As Boolean
        Dim nRemainingDays As Integer

        frmForm = oForm
        oKey.CompanyName = sCompanyId
        oKey.ProductName = New ApplicationServices.AssemblyInfo(GetType(NetResize).Assembly).ProductName
        oKey.LicenseeName = sEmailAddress
        oKey.UserName = Environment.UserName
        ' A key refused outright is reported before expiry is considered, so the expired message
        ' appears only for a key that validates.
        If Not oKey.ValidateKey(sSecurityCode, nKeyType, bExpired, nRemainingDays) Then
            MessageBox.Show(Interop.LicenseMessages.GetLicenseMessage(Licensing.LicenseMessageKind.InvalidLicense))
        ElseIf bExpired Then
            MessageBox.Show(Interop.LicenseMessages.GetLicenseMessage(Licensing.LicenseMessageKind.LicenseExpired))
        Else
            blnLicensed = True
            szOriginalClient = oForm.ClientSize
            RecordControls(oForm.Controls)
        End If
    End Sub

    ''' <summary>
    ''' Depth-first, so controls nested in panels and group boxes are recorded too; a control added
    ''' to the form after construction is never recorded and Refresh leaves it alone.
    ''' </summary>
    Private Sub RecordControls(ByVal colControls As Control.ControlCollection)
        For Each oControl As Control In colControls
            colBounds(oControl) = oControl.Bounds
            colFonts(oControl) = oControl.Font
            RecordControls(oControl.Controls)
        Next
    End Sub

    Public Property FontResize() As Boolean
        Get
            Return blnFontResize
        End Get
        Set(ByVal Value As Boolean)
            blnFontResize = Value
        End Set
    End Property

    Public ReadOnly Property ExcludedControls() As ExcludedControls
        Get
            Return colExcludedControls
        End Get
    End Property

    Public Sub AddControlPropertyWidth(ByVal oControl As Object, ByVal sProperty As String)
        AddControlProperty(oControl, sProperty, PropertyKind.Width)
    End Sub

    Public Sub AddControlPropertyHeight(ByVal oControl As Object, ByVal sProperty As String)
        AddControlProperty(oControl, sProperty, PropertyKind.Height)
    End Sub

    Public Sub AddControlPropertyFont(ByVal oControl As Object, ByVal sProperty As String)
        AddControlProperty(oControl, sProperty, PropertyKind.Font)
    End Sub

    ' A name the control does not have is passed over.
    Private Sub AddControlProperty(ByVal oControl As Object, ByVal sProperty As String, ByVal nKind As PropertyKind)
        Dim oInfo As Reflection.PropertyInfo = oControl.GetType().GetProperty(sProperty)
        If Not oInfo Is Nothing Then
            ' The value is read now and kept as the base, so a Refresh multiplies this
            ' registration-time value, not whatever the property holds later.
            colProperties.Add(New ControlProperty With {.oControl = oControl, .oInfo = oInfo, .oOriginal = oInfo.GetValue(oControl, Nothing), .nKind = nKind})
        End If
    End Sub

    ' Scales every recorded control, and the registered properties, in proportion to the form's
    ' current client size. Without a valid licence nothing changes.
    Public Sub Refresh()
        If Not blnLicensed Then Exit Sub
        ' Example: recorded at 400x300 and now 800x450 gives dblX 2.0 and dblY 1.5; fonts take the
        ' smaller factor, 1.5, so text does not overflow the dimension that grew less.
        Dim dblX As Double = frmForm.ClientSize.Width / szOriginalClient.Width
        Dim dblY As Double = frmForm.ClientSize.Height / szOriginalClient.Height
        Dim dblFont As Double = Math.Min(dblX, dblY)

        For Each oControl As Control In colBounds.Keys
            If Not IsExcluded(oControl) Then
                Dim rOriginal As Rectangle = colBounds(oControl)
                ' CInt rounds to nearest with ties to even: an X of 10 scaled by 1.25 is 12.5 and
                ' becomes 12, while 30 scaled by 1.25 is 37.5 and becomes 38.
                oControl.SetBounds(CInt(rOriginal.X * dblX), CInt(rOriginal.Y * dblY), CInt(rOriginal.Width * dblX), CInt(rOriginal.Height * dblY))
                ' The font is rebuilt from the one stored at construction, so switching FontResize
                ' off later leaves the last scaled font in place until it is switched on again.
                If blnFontResize Then oControl.Font = ScaleFont(colFonts(oControl), dblFont)
            End If
        Next
        For Each oProperty As ControlProperty In colProperties
            If Not IsExcluded(oProperty.oControl) Then
                Select Case oProperty.nKind
                    Case PropertyKind.Width : oProperty.oInfo.SetValue(oProperty.oControl, CInt(oProperty.oOriginal * dblX), Nothing)
                    Case PropertyKind.Height : oProperty.oInfo.SetValue(oProperty.oControl, CInt(oProperty.oOriginal * dblY), Nothing)
                    ' A Font-kind property is set only while FontResize is True; Width and Height
                    ' kinds are scaled regardless.
                    Case PropertyKind.Font : If blnFontResize Then oProperty.oInfo.SetValue(oProperty.oControl, ScaleFont(oProperty.oOriginal, dblFont), Nothing)
                End Select
            End If
        Next
    End Sub

    Private Function ScaleFont(ByVal oFont As Font, ByVal dblScale As Double) As Font
        ' Keeps family, style and unit and scales only the size, converted to Single.
        Return New Font(oFont.FontFamily, CSng(oFont.Size * dblScale), oFont.Style, oFont.Unit)
    End Function

    Private Function IsExcluded(ByVal oControl As Object) As Boolean
        ' A linear scan for each control on every Refresh; a match needs the very same object.
        For Each oExcluded As ExcludedControl In colExcludedControls
            If oExcluded.GetControl() Is oControl Then Return True
        Next
        Return False
    End Function

End Class

End Namespace
