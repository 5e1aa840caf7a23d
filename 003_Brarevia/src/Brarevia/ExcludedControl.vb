' Holds a control along with flags saying whether its size and font should be scaled, and keeps
' the control's name so it remains available after ReleaseControl drops the reference. The
' constructor assigns both flags through their properties, so ResizeControl's anchor handling
' already runs at construction. For an undocked control, that setter looks for saved anchors in
' window properties read through the control's handle; if it finds them, turning resizing on
' clears the anchors and turning it off restores them.
Option Explicit On

Imports Microsoft.VisualBasic.Strings

Namespace Brarevia


#Region "ExcludedControl"

Public Class ExcludedControl
    Private lstrControlName As String = ""
    Private lctlControl As Control
    Private blnResizeControl As Boolean = False
    Private blnResizeFont As Boolean = False

    Friend Sub New(ByVal oControl As Control, Optional ByVal bResizeControl As Boolean = False, Optional ByVal bResizeFont As Boolean = False)
        lctlControl = oControl
        lstrControlName = oControl.Name
        ResizeControl = bResizeControl
        ResizeFont = bResizeFont
    End Sub

    ''' <summary>
    ''' After release, GetControl returns Nothing and ResizeControl only stores the flag, while
    ''' ControlName keeps the name.
    ''' </summary>
    Friend Sub ReleaseControl()
        If Not lctlControl Is Nothing Then
            lctlControl = Nothing
        End If
    End Sub

    Public ReadOnly Property ControlName() As String
        Get
            Return lstrControlName
        End Get
    End Property

    Friend Function GetControl() As Control
        Return lctlControl
    End Function

    Public Property ResizeControl() As Boolean
        Get
            Return blnResizeControl
        End Get

        Set(ByVal Value As Boolean)
            ' -1 marks that no saved anchors were found; it changes only if the first window
            ' property reads exactly 1.
            Dim nOriginalAnchors As Integer = -1

            If Not lctlControl Is Nothing Then
                ' Docked controls keep their anchors untouched, though the flag is still stored.
                If lctlControl.Dock = DockStyle.None Then
                    If Interop.LicenseMessages.GetProp(lctlControl.Handle, Decoding.StringDecoder.DecodeBase64Unicode("UwBPAEYAVABHAFIATwBVAFAALgBOAEUAVABSAEUAUwBJAFoARQA=")) = 1 Then
                        nOriginalAnchors = Interop.LicenseMessages.GetProp(lctlControl.Handle, Decoding.StringDecoder.DecodeBase64Unicode("UwBPAEYAVABHAFIATwBVAFAALgBBAE4AQwBIAE8AUgA="))
                    End If
                    If nOriginalAnchors <> -1 Then
                        If Value = False Then
                            ' Saved anchors are restored only when the control has none, so any
                            ' anchors set since then are kept.
                            If lctlControl.Anchor = AnchorStyles.None Then
                                lctlControl.Anchor = CType(nOriginalAnchors, AnchorStyles)
                            End If
                        Else
                            lctlControl.Anchor = AnchorStyles.None
                        End If
                    End If
                End If
            End If

            ' The flag is stored whether or not anchors changed.
            blnResizeControl = Value
        End Set
    End Property

    Public Property ResizeFont() As Boolean
        Get
            Return blnResizeFont
        End Get

        Set(ByVal Value As Boolean)
            blnResizeFont = Value
        End Set
    End Property

End Class

#End Region

End Namespace
