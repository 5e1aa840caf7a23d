' Declares button and function record layouts, along with public module-level arrays and position
' fields that the whole program can reach.
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.Windows.Forms.ComboBox
Imports System.Single

Module Module1

    Public Structure ButtonData

        Dim MIDhd As Byte
        Dim PIDBtnNum As Byte
        Dim CTRLBtn As Byte
        Dim TMRBtn As Byte
        Dim CHKSum As Integer
        Dim Reserve1 As Byte
        Dim Reserve2 As Byte
        Dim Reserve3 As Byte
        ''' <summary>
        ''' Nothing in each new record until it is sized with ReDim.
        ''' </summary>
        Dim funcData() As FunctionData

    End Structure

    Public Structure FunctionData

        Dim functMID As Byte
        Dim functPID As Byte
        Dim functData As Byte
        Dim functckSum As Integer

    End Structure

    Public ArraySize As Integer = 32
    ''' <summary>
    ''' A bound of ArraySize gives 33 elements, indices 0 to 32. Changing ArraySize later does not
    ''' resize these arrays.
    ''' </summary>
    Public allData(ArraySize) As ButtonData
    Public allDataUpLoad(ArraySize) As ButtonData
    Public ArrayPosition As Integer
    Public dataOffPos As Integer
    Public treePos As Integer
    Public treeChildData As String = "20"

End Module
