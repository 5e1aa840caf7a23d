Imports Microsoft.VisualBasic.PowerPacks
Imports System.Management


''' <summary>
''' One shared copy lives for the whole run; numeric fields start at 0 and SMParent at Nothing.
''' </summary>
Module DataControl
    ''' <summary>
    ''' Dim at module level makes these fields Private, so only code inside DataControl can read or
    ''' change them.
    ''' </summary>
    Dim lbPointer As Byte 'points to different options of the listbox throughout the code
    Dim btnDataFlag As Byte 'used by DataUpdateTimer button delay subroutine
    ''' <summary>
    ''' Byte holds 0 to 255; with VB's default overflow checking, stepping past 255 throws
    ''' OverflowException instead of wrapping.
    ''' </summary>
    Dim SigPointer As Byte 'used to control which bar the signature will be printed under
    Dim stepSigPointer1 As Byte 'point that will remember what bar should be assigned the signature of the current bar to produce the step effect in the 1st parameter of the 1st sub-data bar
    Dim stepSigPointer2 As Byte 'point that will remember what bar should be assigned the signature of the current bar to produce the step effect in the 2nd individual parameter of the 1st sub-data bar
    Dim stepSigPointer3 As Byte 'point that will remember what bar should be assigned the signature of the current bar to produce the step effect in the 3rd individual parameter of the 1st sub-data bar
    Dim stepSigPointer4 As Byte 'point that will remember what bar should be assigned the signature of the current bar to produce the step effect in the 4th individual parameter of the 1st sub-data bar
    Dim endArrayPosition As Integer 'Holds what array position in the serial protocol corresponds to the END data position
    Dim dataPosition As Integer 'determines what element in dataString to retrieve data
    Dim endDataPostion As Integer 'determines what element in dataPositon will hold more than 1 data
    Dim SMParent As String
End Module
