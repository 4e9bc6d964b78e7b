Imports System.Text.RegularExpressions

Public Class RuningLogTests
    <Fact>
    Public Sub AppendsATimeStampedLineInItsColour()
        Using box As New RichTextBox()
            box.AppendText("earlier" & vbLf)
            Assert.True(RuningLog.OutputLogsToTheControl(box, New RuningLogConfig("port opened", Color.Red, 9), 1))

            ' The appended line is the second one, after earlier, and it carries the same time
            ' format that CommuniNode uses, then a space and the message.
            Dim line As String = box.Lines(1)
            Assert.Matches(New Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d:\d{3} port opened$"), line)
            box.Select(box.Text.IndexOf(line), line.Length)
            ' ToArgb values are compared because the selection's colour need not equal the named
            ' Color.Red.
            Assert.Equal(Color.Red.ToArgb(), box.SelectionColor.ToArgb())
            box.Select(0, 7)
            ' Text already in the box keeps its colour.
            Assert.NotEqual(Color.Red.ToArgb(), box.SelectionColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub DropsMessagesBelowTheLevel()
        Using box As New RichTextBox()
            Assert.False(RuningLog.OutputLogsToTheControl(box, New RuningLogConfig("debug", Nothing, 9), RuningLog.level - 1))
            Assert.Equal("", box.Text)
        End Using
    End Sub
End Class
