''' <summary>
''' Drives the SetingSerialPort form through its buttons with four channels, only the first of them
''' on. A colour dialog closed without a choice leaves the text colour as it was. A save stopped by
''' an empty alias leaves the caller's dictionary whole and gives no OK result, and a valid save
''' returns OK with the new baud rate.
''' </summary>
Public Class SetingSerialPortTests
    ' Closes the next modal window over the settings form, as its Cancel or close button would.
    Private Shared Sub CloseNextDialog(box As Form)
        ' PerformClick blocks while the modal dialog is up, so the dialog's message loop runs this
        ' timer, and the timer closes the dialog from inside.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot box AndAlso f.Modal)
                If dialog IsNot Nothing Then
                    timer.Dispose()
                    dialog.Close()
                End If
            End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub CancelledColourAndFailedSaveKeepTheChannels()
        Dim channels As New Dictionary(Of String, (Boolean, String, Integer, String, Color))
        For Each key In {"1", "2", "3", "4"}
            channels.Add(key, (key = "1", "/dev/ttyUSB0", 9600, "C" & key, Color.Red))
        Next
        Using box As New SetingSerialPort()
            box.G_Dictionary = channels
            box.Show()
            CloseNextDialog(box)
            box.Button1.PerformClick()
            Assert.Equal(Color.Red, box.TextBox1.ForeColor)

            ' Save stops at channel 2's empty alias; the caller's channels stay whole.
            box.TextBox2.Text = ""
            CloseNextDialog(box)
            box.Button5.PerformClick()
            Assert.Equal(4, channels.Count)
            Assert.NotEqual(DialogResult.OK, box.DialogResult)

            box.TextBox2.Text = "C2"
            ' Index 10 of boot1 is 921600 baud, as the later assertion on channel 1 shows.
            box.boot1.SelectedIndex = 10
            box.Button5.PerformClick()
            Assert.Equal(DialogResult.OK, box.DialogResult)
            Assert.Equal((True, "/dev/ttyUSB0", 921600, "C1", Color.Red), box.G_Dictionary("1"))
            Assert.Equal(channels("4"), box.G_Dictionary("4"))
        End Using
    End Sub
End Class
