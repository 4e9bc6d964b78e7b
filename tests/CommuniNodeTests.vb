Imports System.Globalization
Imports System.IO.Ports
Imports System.Threading

' These run over the virtual ports of stubs/serial/virtual-ports.sh: /dev/ttyUSB0 and /dev/ttyUSB1,
' whose peer ends are /tmp/peer0 and /tmp/peer1.
Public Class CommuniNodeTests
    ''' <summary>
    ''' The two-second read timeout turns a peer read that gets nothing into a TimeoutException
    ''' instead of a hang.
    ''' </summary>
    Private Shared Function OpenPeer(n As Integer) As SerialPort
        Dim peer As New SerialPort("/tmp/peer" & n, 9600) With {.ReadTimeout = 2000}
        peer.Open()
        Return peer
    End Function

    ''' <summary>
    ''' One Read can return fewer bytes than asked, so the loop writes each batch after the bytes
    ''' already got until count bytes are in; too few within the timeout ends with the exception.
    ''' </summary>
    Private Shared Function ReadBytes(peer As SerialPort, count As Integer) As Byte()
        Dim data(count - 1) As Byte
        Dim got As Integer = 0
        While got < count
            got += peer.Read(data, got, count - got)
        End While
        Return data
    End Function

    ''' <summary>Pumps the UI thread, so the worker's Invoke can run, until the condition holds.</summary>
    Private Shared Sub WaitFor(condition As Func(Of Boolean))
        ' The last Assert checks the condition again, so five seconds without it fails the test
        ' rather than returning quietly.
        Dim deadline As Date = Now.AddSeconds(5)
        While Not condition() AndAlso Now < deadline
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Assert.True(condition())
    End Sub

    <Fact>
    Public Sub Form1ListsWhatItsPortsReceiveAndSendsToTheChosenOne()
        Using form As New Form1(), peer0 = OpenPeer(0), peer1 = OpenPeer(1)
            form.Show()
            form.G_Dictionary = New Dictionary(Of String, (Boolean, String, Integer, String, Color)) From {
                {"1", (True, "/dev/ttyUSB0", 9600, "COM-A", Color.Blue)},
                {"2", (True, "/dev/ttyUSB1", 9600, "COM-B", Color.Green)},
                {"3", (False, "/dev/ttyUSB1", 9600, "off", Color.Black)}}
            form.ToolStripButton1.PerformClick()

            peer1.Write("ping")
            ' Rows counts the header row, so 2 means the first received row is in; its hex column
            ' holds 70696E67, the bytes 70 69 6E 67 of ping.
            WaitFor(Function() form.Grid1.Rows = 2)
            Assert.Equal("COM-B", form.Grid1.Cell(1, 5).Text)
            Assert.Equal("ping", form.Grid1.Cell(1, 7).Text)
            Assert.Equal("70696E67", form.Grid1.Cell(1, 8).Text)

            ' OnDropDown is protected, so it is raised through reflection; the drop-down is what
            ' fills the combo box with the open channels' aliases.
            GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.ComboBox1, {EventArgs.Empty})
            Assert.Equal({"COM-A", "COM-B"}, form.ComboBox1.Items.Cast(Of String)())
            form.ComboBox1.SelectedItem = "COM-A"
            form.TextBox1.Text = "hello "
            form.Button1.PerformClick()
            ' Only five bytes are read, so whether the trailing space of the text goes out is not
            ' checked.
            Assert.Equal("hello", publicMode.ByteToString(ReadBytes(peer0, 5)))

            ' A second click closes the ports and empties the combo box.
            form.ToolStripButton1.PerformClick()
            Assert.Equal(0, form.ComboBox1.Items.Count)
            ' Closed ports open again.
            form.ToolStripButton1.PerformClick()
            peer0.Write("again")
            WaitFor(Function() form.Grid1.Rows = 3)
            Assert.Equal("COM-A", form.Grid1.Cell(2, 5).Text)
            form.ToolStripButton1.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub QueuesTimedChunksOnlyWhileReadingAndAsHexWhenAsked()
        Dim queue As New Queue(Of (String, Color, String))
        Dim node As New CommuniNode("/dev/ttyUSB0", 9600, "COM-A", Color.Red, queue)
        Using peer = OpenPeer(0)
            node.SetSerialPortOpen(True)
            Try
                peer.Write("dropped")
                ' The read loop polls every 10 ms, so 300 ms gives it time to read this text and
                ' drop it while the read flag is off.
                Thread.Sleep(300)
                Assert.Empty(queue)

                node.SetReadFlag(True)
                peer.Write("A_B")
                WaitFor(Function() queue.Count = 1)
                Dim msg = queue.Dequeue()
                Assert.Equal("COM-A", msg.Item1)
                Assert.Equal(Color.Red, msg.Item2)
                ' The time stamp fills the first 23 characters, yyyy-MM-dd HH:mm:ss:fff; character
                ' 23 is the separating underscore, and the payload's own underscore is kept.
                Dim time As Date = Date.ParseExact(msg.Item3.Substring(0, 23), "yyyy-MM-dd HH:mm:ss:fff", CultureInfo.InvariantCulture)
                Assert.InRange((Now - time).TotalSeconds, 0, 5)
                Assert.Equal("_A_B", msg.Item3.Substring(23))

                node.SetShowHex(True)
                ' Bytes 41, 0D and 0A arrive as 410D0A, in uppercase hex with no separators.
                peer.Write(New Byte() {&H41, &HD, &HA}, 0, 3)
                WaitFor(Function() queue.Count = 1)
                Assert.EndsWith("_410D0A", queue.Dequeue().Item3)
            Finally
                ' Closing stops and joins the read thread before the port closes, even when an
                ' assertion has failed.
                node.SetSerialPortOpen(False)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SendsHexBytesAndNothingForTextThatIsNotHex()
        Dim node As New CommuniNode("/dev/ttyUSB0", 9600, "COM-A", Color.Red, New Queue(Of (String, Color, String)))
        Using peer = OpenPeer(0)
            node.SetSerialPortOpen(True)
            Try
                node.SetSendHex(True)
                ' Text that is not hex writes nothing; the sleep and the empty buffer afterwards
                ' show that only the four bytes of the second call went out.
                node.SendData("not hex")
                node.SendData("41 42 0D 0A")
                Assert.Equal(New Byte() {&H41, &H42, &HD, &HA}, ReadBytes(peer, 4))
                Thread.Sleep(200)
                Assert.Equal(0, peer.BytesToRead)
            Finally
                node.SetSerialPortOpen(False)
            End Try
        End Using
    End Sub
End Class
