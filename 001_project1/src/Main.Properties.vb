' Gives the main form two read-only values: the default save folder kept in a private field, and
' the running assembly's version number.
Option Explicit On
Option Strict On
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.IO.StringReader
Imports valdeRo
Imports System.IO.Ports
Imports Ctl3d

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Public ReadOnly Property DefaultSaveDirectory() As String
        Get
            Return m_SavePath
        End Get
    End Property
    Public ReadOnly Property Version() As String
        Get
            ' Reads the version from the executing assembly's metadata on each call.
            Return System.Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString
        End Get
    End Property

End Class
