' Sets up the form's state and lifetime: the constructor builds the designer controls, and Dispose
' frees the components container only on explicit disposal, before the base form cleans up.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Public IPAddressList As New List(Of String)
    Public IPAddressOldList As New List(Of String)
    Dim firstPass As Boolean = False
    Dim computerName As String = ""
    Dim isDHCPEnabled As String = ""
    Dim _Defaults As String =        ("C:\Messages\Logs\Data.txt")

    ''' <summary>
    ''' A Visual Basic bound is the top index, so this holds ArraySize plus one elements.
    ''' </summary>
    Public testBtnSwitch(ArraySize) As Integer
    Public testBtnCase(26) As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

End Class
