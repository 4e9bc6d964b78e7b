Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' One serial channel: opens its port, reads it on a thread of its own and puts each chunk it
''' receives onto the queue shared with Form1, and writes what Form1 sends.
''' </summary>
Public Class CommuniNode
    '串口别名
    Public G_aliasname As String
    Private ReadOnly m_port As SerialPort
    Private ReadOnly m_color As Color
    Private ReadOnly m_queue As Queue(Of ValueTuple(Of String, Color, String))
    Private m_thread As Thread
    Private m_open As Boolean
    Private m_readFlag As Boolean
    Private m_showHex As Boolean
    Private m_sendHex As Boolean

    Sub New(portName As String, baudRate As Integer, aliasName As String, color As Color, queue As Queue(Of ValueTuple(Of String, Color, String)))
        m_port = New SerialPort(portName, baudRate)
        G_aliasname = aliasName
        m_color = color
        m_queue = queue
    End Sub

    '打开或关闭串口
    Public Sub SetSerialPortOpen(open As Boolean)
        If open Then
            m_port.Open()
            m_open = True
            m_thread = New Thread(AddressOf ReadLoop) With {.IsBackground = True}
            m_thread.Start()
        ElseIf m_open Then
            ' The read loop stops before the port closes under it.
            m_open = False
            m_thread.Join()
            m_port.Close()
        End If
    End Sub

    ''' <summary>
    ''' While the flag is off, what arrives is read and dropped.
    ''' </summary>
    Public Sub SetReadFlag(flag As Boolean)
        m_readFlag = flag
    End Sub

    Public Sub SetShowHex(flag As Boolean)
        m_showHex = flag
    End Sub

    Public Sub SetSendHex(flag As Boolean)
        m_sendHex = flag
    End Sub

    ''' <summary>
    ''' Writes the text's bytes or, with hex sending on, the bytes its hex digits give. Text that is
    ''' not hex sends nothing.
    ''' </summary>
    Public Sub SendData(data As String)
        Dim bytes As Byte() = If(m_sendHex, HexStringToByte(data), StringToByte(data))
        If Not IsNothing(bytes) Then
            m_port.Write(bytes, 0, bytes.Length)
        End If
    End Sub

    ''' <summary>
    ''' Each chunk goes onto the queue as (alias, colour, time_payload), the time in the format that
    ''' Form1.AddMsgToGrid parses.
    ''' </summary>
    Private Sub ReadLoop()
        While m_open
            If m_port.BytesToRead > 0 Then
                Dim buffer(m_port.BytesToRead - 1) As Byte
                ReDim Preserve buffer(m_port.Read(buffer, 0, buffer.Length) - 1)
                If m_readFlag Then
                    Dim payload As String = If(m_showHex, ByteToHex(buffer), ByteToString(buffer))
                    SyncLock m_queue
                        m_queue.Enqueue((G_aliasname, m_color, Now.ToString("yyyy-MM-dd HH:mm:ss:fff") & "_" & payload))
                    End SyncLock
                End If
            End If
            Thread.Sleep(10)
        End While
    End Sub
End Class
