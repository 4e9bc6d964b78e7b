''' <summary>
''' Appends timestamped, coloured log lines to a RichTextBox from any thread. RuningLogConfig builds
''' each entry, and OutputLogsToTheControl writes it only when its type reaches the shared level
''' threshold.
''' </summary>
Public Class RuningLog
    Public Shared level As Integer = 1
    Public Delegate Function Deleg_OutputLogsToTheControl(ByVal c As Control, config As RuningLogConfig, Controltype As Integer) As Boolean
    Public Shared Function OutputLogsToTheControl(ByVal c As Control, config As RuningLogConfig, Controltype As Integer) As Boolean
        Try
            If (c.InvokeRequired) Then
                Dim d = New Deleg_OutputLogsToTheControl(AddressOf OutputLogsToTheControl)
                ' Re-runs this function on the control's UI thread and waits for it, so
                ' worker-thread callers still get its Boolean result.
                Return c.Invoke(d, New Object() {c, config, Controltype})
            Else
                ' Types below the shared level are skipped, and the function falls through to the
                ' default False; for example, type 0 with level 1.
                If Controltype >= level Then
                    Dim CurrentRtfRealtime As RichTextBox = c
                    Dim start As Integer = CurrentRtfRealtime.TextLength
                    '显示缓冲内容
                    Dim str As String = (config.logstr + vbNewLine)
                    CurrentRtfRealtime.SelectionStart = start
                    CurrentRtfRealtime.AppendText(str)
                    ' Selecting from the old length colours and styles only the text just
                    ' appended.
                    CurrentRtfRealtime.Select(start, str.Length)
                    CurrentRtfRealtime.SelectionColor = config.logstrColor
                    CurrentRtfRealtime.SelectionFont = config.logstrFont
                    CurrentRtfRealtime.DeselectAll()
                    Return True
                End If


            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Shared Function AddTimeStamps(str As String) As String
        Return Now.ToString("yyyy-MM-dd HH:mm:ss:fff") + " " + str
    End Function
End Class
Public Class RuningLogConfig
    Public logstr As String
    Public logstrColor As Color
    Public logstrFont As Font
    Public logstrFontBackColor As Color
    Public strdata() As Byte
    ''' <summary>
    ''' The arguments are positional: the message, a colour or Nothing, and the font size.
    ''' </summary>
    Sub New(ParamArray args() As Object)
        logstr = RuningLog.AddTimeStamps(args(0).ToString)
        logstrColor = IIf(args(1) Is Nothing, New Color(), args(1))
        logstrFont = New Font("宋体", CInt(args(2)))
    End Sub
End Class
