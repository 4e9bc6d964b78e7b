''' <summary>
''' A settings dialog for four serial channels, each a row with an enable checkbox, a port list, a
''' baud list, an alias box and the alias box's text colour. On load it fills every port list with
''' the system's port names, then either picks defaults or restores the rows from G_Dictionary. The
''' colour buttons only change an alias box's ForeColor, which Save later reads. Save checks the
''' rows in order 1 to 4, rebuilds G_Dictionary and closes with OK. G_Dictionary is the state shared
''' with the caller: it is read on Load and is only complete after an OK result.
''' </summary>
Public Class SetingSerialPort
    ''' <summary>
    ''' Keys are the strings "1" to "4", one per row; Load handles only those keys and skips any
    ''' other.
    ''' </summary>
    Public G_Dictionary As Dictionary(Of String, (Boolean, String, Integer, String, System.Drawing.Color))   'Item1是选中状态,Item2是串口号 ,Item3是波特率,Item4是串口名称,Item5是颜色
    ''' <summary>
    ''' One handler serves four buttons, and the button's Tag ("1" to "4") picks the alias box to
    ''' recolour. A button with any other Tag shows the dialog but changes nothing.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click, Button3.Click, Button2.Click, Button1.Click
        Dim dialog = New ColorDialog
        ' Cancel leaves the row's colour as it was.
        If dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Select Case DirectCast(sender, Button).Tag
            Case "1"
                Me.TextBox1.ForeColor = dialog.Color
            Case "2"
                Me.TextBox2.ForeColor = dialog.Color
            Case "3"
                Me.TextBox3.ForeColor = dialog.Color
            Case "4"
                Me.TextBox4.ForeColor = dialog.Color
        End Select
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        ' A new dictionary each time because Add throws on a duplicate key, and Save can be clicked
        ' again after a failed check. If a later channel fails, only the channels before it are in
        ' it and the form stays open; the caller's dictionary is left as it was.
        G_Dictionary = New Dictionary(Of String, (Boolean, String, Integer, String, System.Drawing.Color))
        If String.IsNullOrEmpty(Me.port1.Text) Then
            MsgBox("请选择串口1名称")
            Exit Sub
        End If
        If String.IsNullOrEmpty(Me.boot1.Text) Then
            MsgBox("请选择串口1波特率")
            Exit Sub
        End If
        If String.IsNullOrEmpty(Me.TextBox1.Text) Then
            MsgBox("择串口1别名为空")
            Exit Sub
        End If
        ' For example, row 1 with the box ticked, port "COM3", baud "9600" and alias "A" is stored
        ' as key "1" with (True, "COM3", 9600, "A", colour), where colour is TextBox1's current
        ' ForeColor.
        G_Dictionary.Add("1", (Me.CheckBox1.Checked, Me.port1.Text, Convert.ToInt32(Me.boot1.Text), Me.TextBox1.Text, Me.TextBox1.ForeColor))


        If String.IsNullOrEmpty(Me.port2.Text) Then
            MsgBox("请选择串口2名称")
            Exit Sub
        End If
        If String.IsNullOrEmpty(Me.boot2.Text) Then
            MsgBox("请选择串口2波特率")
            Exit Sub
        End If
        If String.IsNullOrEmpty(Me.TextBox2.Text) Then
            MsgBox("择串口2别名为空")
            Exit Sub
        End If
        G_Dictionary.Add("2", (Me.CheckBox2.Checked, Me.port2.Text, Convert.ToInt32(Me.boot2.Text), Me.TextBox2.Text, Me.TextBox2.ForeColor))

        If String.IsNullOrEmpty(Me.port3.Text) Then
            MsgBox("请选择串口3名称")
            Exit Sub
        End If
        If String.IsNullOrEmpty(Me.boot3.Text) Then
            MsgBox("请选择串口3波特率")
            Exit Sub
        End If
        If String.IsNullOrEmpty(Me.TextBox3.Text) Then
            MsgBox("择串口3别名为空")
            Exit Sub
        End If
        G_Dictionary.Add("3", (Me.CheckBox3.Checked, Me.port3.Text, Convert.ToInt32(Me.boot3.Text), Me.TextBox3.Text, Me.TextBox3.ForeColor))


        If String.IsNullOrEmpty(Me.port4.Text) Then
            MsgBox("请选择串口4名称")
            Exit Sub
        End If
        If String.IsNullOrEmpty(Me.boot4.Text) Then
            MsgBox("请选择串口4波特率")
            Exit Sub
        End If
        If String.IsNullOrEmpty(Me.TextBox4.Text) Then
            MsgBox("择串口4别名为空")
            Exit Sub
        End If
        G_Dictionary.Add("4", (Me.CheckBox4.Checked, Me.port4.Text, Convert.ToInt32(Me.boot4.Text), Me.TextBox4.Text, Me.TextBox4.ForeColor))
        ' This point is reached only when all four rows pass their checks, so a caller using
        ' ShowDialog can read G_Dictionary once the result is OK.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub SetingSerialPort_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The port names are read once, and the same array fills all four lists. Each row can
        ' therefore pick any port, including one another row already uses.
        Dim com = IO.Ports.SerialPort.GetPortNames
        port1.Items.Clear()
        port2.Items.Clear()
        port3.Items.Clear()
        port4.Items.Clear()
        port1.Items.AddRange(com)
        port2.Items.AddRange(com)
        port3.Items.AddRange(com)
        port4.Items.AddRange(com)

        ' A missing or empty dictionary is treated as a first run: each row gets the first port,
        ' if any exist, and the first baud entry. Each baud list must already hold at least one
        ' item, because setting SelectedIndex to 0 on an empty list throws.
        If IsNothing(G_Dictionary) OrElse G_Dictionary.Count = 0 Then
            G_Dictionary = New Dictionary(Of String, (Boolean, String, Integer, String, System.Drawing.Color))
            If com.Length > 0 Then
                port1.SelectedIndex = 0
                port2.SelectedIndex = 0
                port3.SelectedIndex = 0
                port4.SelectedIndex = 0
            End If
            boot1.SelectedIndex = 0
            boot2.SelectedIndex = 0
            boot3.SelectedIndex = 0
            boot4.SelectedIndex = 0
            Exit Sub
        End If
        ' A saved port that is no longer present falls back to the first listed port, or stays
        ' blank when none exist. In that case Save asks for a port again.
        For Each item In G_Dictionary
            Select Case item.Key
                Case "1"
                    CheckBox1.Checked = item.Value.Item1
                    If port1.Items.Contains(item.Value.Item2) Then
                        port1.Text = item.Value.Item2
                    ElseIf com.Length > 0 Then
                        port1.SelectedIndex = 0
                    End If
                    ' The saved Integer baud rate is put back as text, so 9600 shows as "9600" and
                    ' Save reads it back with Convert.ToInt32.
                    boot1.Text = item.Value.Item3
                    TextBox1.Text = item.Value.Item4
                    TextBox1.ForeColor = item.Value.Item5
                Case "2"
                    CheckBox2.Checked = item.Value.Item1
                    If port2.Items.Contains(item.Value.Item2) Then
                        port2.Text = item.Value.Item2
                    ElseIf com.Length > 0 Then
                        port2.SelectedIndex = 0
                    End If
                    boot2.Text = item.Value.Item3
                    TextBox2.Text = item.Value.Item4
                    TextBox2.ForeColor = item.Value.Item5
                Case "3"
                    CheckBox3.Checked = item.Value.Item1
                    If port3.Items.Contains(item.Value.Item2) Then
                        port3.Text = item.Value.Item2
                    ElseIf com.Length > 0 Then
                        port3.SelectedIndex = 0
                    End If
                    boot3.Text = item.Value.Item3
                    TextBox3.Text = item.Value.Item4
                    TextBox3.ForeColor = item.Value.Item5
                Case "4"
                    CheckBox4.Checked = item.Value.Item1
                    If port4.Items.Contains(item.Value.Item2) Then
                        port4.Text = item.Value.Item2
                    ElseIf com.Length > 0 Then
                        port4.SelectedIndex = 0
                    End If
                    boot4.Text = item.Value.Item3
                    TextBox4.Text = item.Value.Item4
                    TextBox4.ForeColor = item.Value.Item5

            End Select
        Next
    End Sub
End Class
