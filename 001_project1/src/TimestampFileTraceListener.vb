''' <summary>
''' The log file listener that Form1_Load adds: a TextWriterTraceListener on the file GetLogFileName
''' returns, which begins every line with the date and time. The base class appends to an existing
''' file, so the log grows over several runs until GetLogFileName rolls it over at start-up.
''' </summary>
Public Class TimestampFileTraceListener
    Inherits TextWriterTraceListener

    Public Sub New(ByVal fileName As String)
        MyBase.New(fileName)
    End Sub

    ''' <summary>
    ''' The base class calls this before the first text of every line.
    ''' </summary>
    Protected Overrides Sub WriteIndent()
        NeedIndent = False
        Write(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "  ")
        MyBase.WriteIndent()
    End Sub

    ''' <summary>
    ''' Nothing closes the listener, so each line is flushed to the file as it ends; the closing
    ''' line that HandleApplicationExit writes is kept as well.
    ''' </summary>
    Public Overrides Sub WriteLine(ByVal message As String)
        MyBase.WriteLine(message)
        Flush()
    End Sub

End Class
