Imports System.Reflection

' The forms share one display and the serial tests share the virtual ports, so no two tests run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests
    ''' <summary>
    ''' Hands AddMsgToGrid the same (alias, colour, time_payload) tuple that a CommuniNode queues,
    ''' so no port is needed.
    ''' </summary>
    Private Shared Sub Receive(form As Form1, portAlias As String, time As String, payload As String)
        form.AddMsgToGrid((portAlias, Color.Blue, time & "_" & payload))
    End Sub

    <Fact>
    Public Sub RowsGetBothGapsLengthAndHexAndClicksShowTheirDetails()
        Using form As New Form1()
            form.Show()
            Receive(form, "A", "2026-12-15 10:00:00:000", "hello")
            Receive(form, "B", "2026-12-15 10:00:00:100", "x_y")
            Receive(form, "A", "2026-12-15 10:00:00:250", "hi")

            Assert.Equal(4, form.Grid1.Rows)
            Assert.Equal("3", form.Grid1.Cell(3, 0).Text)
            Assert.Equal("2026-12-15 10:00:00:250", form.Grid1.Cell(3, 2).Text)
            ' At 10:00:00:250, column 3 holds the gap since port A's previous row at 000 (250 ms)
            ' and column 4 the gap since the previous row of any port, B's at 100 (150 ms).
            Assert.Equal("250", form.Grid1.Cell(3, 3).Text)
            Assert.Equal("150", form.Grid1.Cell(3, 4).Text)
            Assert.Equal("A", form.Grid1.Cell(3, 5).Text)
            ' Column 6 is the payload's length and column 8 its bytes in hex: hi is 68 69.
            Assert.Equal("2", form.Grid1.Cell(3, 6).Text)
            Assert.Equal("hi", form.Grid1.Cell(3, 7).Text)
            Assert.Equal("6869", form.Grid1.Cell(3, 8).Text)
            ' Only the time is cut off at the first underscore.
            Assert.Equal("3", form.Grid1.Cell(2, 6).Text)
            Assert.Equal("x_y", form.Grid1.Cell(2, 7).Text)
            ' The newest row becomes the active cell.
            Assert.Equal(3, form.Grid1.ActiveCell.Row)

            ' Clicking a cell shows its row, column and text; the header row is ignored.
            Dim click As MethodInfo = GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            ' SetFocus sets the active cell that the click handler reads; OnClick is protected, so
            ' reflection raises it.
            form.Grid1.Cell(2, 7).SetFocus()
            click.Invoke(form.Grid1, {EventArgs.Empty})
            Assert.Equal("RowID:2", form.Xlabel.Text)
            Assert.Equal("ColumnName:TEXT", form.Ylabel.Text)
            Assert.Equal("x_y", form.TextBox2.Text)
            form.Grid1.Cell(0, 5).SetFocus()
            click.Invoke(form.Grid1, {EventArgs.Empty})
            Assert.Equal("ColumnName:TEXT", form.Ylabel.Text)

            ' This button clears the rows but keeps the headers, and row numbering starts again at
            ' 1.
            form.ToolStripButton3.PerformClick()
            Assert.Equal(1, form.Grid1.Rows)
            Assert.Equal("HEX", form.Grid1.Cell(0, 8).Text)
            Receive(form, "A", "2026-12-15 10:00:01:000", "again")
            Assert.Equal("1", form.Grid1.Cell(1, 0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub BoxesHideAndShowTheirColumns()
        Using form As New Form1()
            form.Show()
            ' CheckBox4 hides column 3 and CheckBox9 hides column 8, while the other columns stay
            ' shown.
            form.CheckBox4.Checked = True
            form.CheckBox9.Checked = True
            Assert.False(form.Grid1.Column(3).Visible)
            Assert.False(form.Grid1.Column(8).Visible)
            Assert.True(form.Grid1.Column(4).Visible)
            form.CheckBox4.Checked = False
            Assert.True(form.Grid1.Column(3).Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ChannelsSurviveClosingAndStartingAgain()
        ' A non-ASCII alias and an unnamed ARGB colour must both come back from the saved settings
        ' unchanged.
        Dim channels As New Dictionary(Of String, (Boolean, String, Integer, String, Color)) From {
            {"1", (True, "/dev/ttyUSB0", 115200, "串口一", Color.Red)},
            {"2", (False, "/dev/ttyUSB1", 9600, "B", Color.FromArgb(255, 10, 20, 30))}}
        Using form As New Form1()
            form.Show()
            form.G_Dictionary = channels
            form.Close()
        End Using
        ' What My.Application does on shutdown.
        Global.MultiSerialPortCommu.My.MySettings.Default.Save()
        Global.MultiSerialPortCommu.My.MySettings.Default.SerialPortSettings = ""

        Using form As New Form1()
            form.Show()
            ' Color equality also compares names, so Color.Red has to come back as the named
            ' colour and not only as its ARGB value.
            Assert.Equal(channels, form.G_Dictionary)
        End Using
    End Sub
End Class
