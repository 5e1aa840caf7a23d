Imports Decoding

Namespace Interop
''' <summary>
''' Maps a license message kind to user-facing text that is decoded from Base64, and can fill a
''' caller-supplied value into it. The module also declares the user32 window-property functions
''' SetProp, GetProp and RemoveProp, plus a set of property-name constants that share one prefix.
''' </summary>
Module LicenseMessages

#Region "Declarations"

	Public Declare Function SetProp Lib "user32" Alias "SetProp" (ByVal hWnd As IntPtr, ByVal propertyName As String, ByVal data As Int32) As Int32
	Public Declare Function GetProp Lib "user32" Alias "GetProp" (ByVal hWnd As IntPtr, ByVal propertyName As String) As Int32
	Public Declare Function RemoveProp Lib "user32" Alias "RemoveProp" (ByVal hWnd As IntPtr, ByVal propertyName As String) As Int32

	Public Const NetResizeProperty = "BRAREVIA.NETRESIZE"
	Public Const AnchorProperty = "BRAREVIA.ANCHOR"
	Public Const LeftProperty = "BRAREVIA.LEFT"
	Public Const TopProperty = "BRAREVIA.TOP"
	Public Const WidthProperty = "BRAREVIA.WIDTH"
	Public Const HeightProperty = "BRAREVIA.HEIGHT"
	Public Const FontProperty = "BRAREVIA.FONT"

#End Region

#Region "Handling Functions"

	''' <summary>
	''' Retorna el mensaje correspondiente al estado de la licencia
	''' </summary>
	Public Function GetLicenseMessage(ByVal messageKind As Licensing.LicenseMessageKind, Optional ByVal replacement As String = "") As String

		Dim Response As String = ""

		' Each kind picks its own encoded text, and any kind not listed falls through to the
		' generic Case Else text.
		Select Case messageKind
			Case Licensing.LicenseMessageKind.InvalidLicense
				Response = StringDecoder.DecodeBase64Unicode("TQBpAHMAcwBpAG4AZwAgAG8AcgAgAGkAbgB2AGEAbABpAGQAIABMAGkAYwBlAG4AcwBlACAAaQBuAGYAbwByAG0AYQB0AGkAbwBuAA==")
			Case Licensing.LicenseMessageKind.LicenseExpired
				Response = StringDecoder.DecodeBase64Unicode("TABpAGMAZQBuAHMAZQAgAGUAeABwAGkAcgBlAGQA")
			Case Else
				Response = StringDecoder.DecodeBase64Unicode("VQBuAGsAbgBvAHcAIABlAHIAcgBvAHIA")
		End Select

		If Response.Length > 0 Then
			' An empty replacement leaves the encoded placeholder in the text.
			If replacement.Length > 0 Then
				Response = Replace(Response, StringDecoder.DecodeBase64Unicode("JQA="), replacement)
			End If
			' This removal runs after the substitution, so a filled-in placeholder survives, but
			' any copy of the removed token inside the caller's replacement text is stripped as
			' well.
			Response = Replace(Response, StringDecoder.DecodeBase64Unicode("JwAlACcA"), "")
		End If

		Return Response

	End Function

#End Region

End Module
End Namespace
