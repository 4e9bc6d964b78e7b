' Main window of a multi-port serial monitor. Port entries are stored as JSON in application
' settings, and one CommuniNode is opened for each enabled entry. Every node is given the shared
' G_msgqueue. A background thread drains that queue and passes each message to AddMsgToGrid, which
' runs on the UI thread. There it works out time gaps and appends a coloured row to Grid1. Toolbar
' buttons switch the ports open or closed and turn receiving on or off; the entries are serialized
' back to settings when the form closes.
Imports System.IO.Ports
Imports System.Threading

Imports FlexCell

Imports Newtonsoft.Json
Imports System.Threading.Thread

Public Class Form1
    '在工作线程中调用主线程方法
    Delegate Sub Deleg_AddMsgToGrid(msg As ValueTuple(Of String, Color, String))
    ''设置文件字典
    Public G_Dictionary As Dictionary(Of String, ValueTuple(Of Boolean, String, Integer, String, Color))
    ''' <summary>
    ''' Holds the open nodes, keyed by settings Item4. It is filled when ports open and emptied when
    ''' they close, so it is empty whenever no port is open.
    ''' </summary>
    Public G_SerialPortli As Dictionary(Of String, CommuniNode)
    ''' <summary>
    ''' Message tuple: Item1 is the port name, matched against grid column 5. Item2 is the row
    ''' colour. Item3 is "timestamp_payload" text.
    ''' </summary>
    Public G_msgqueue As Queue(Of ValueTuple(Of String, Color, String))
    Public G_thread As Thread


    ''' <summary>
    ''' The collections are created before the thread starts because ThreadFun reads G_msgqueue
    ''' straight away.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName() & " " & Application.ProductVersion()

        G_SerialPortli = New Dictionary(Of String, CommuniNode)
        G_msgqueue = New Queue(Of ValueTuple(Of String, Color, String))
        loadSeting()
        Initgrid()

        ' A new Thread is a foreground thread by default, so this endless loop would keep the
        ' process alive unless FormClosed aborts it.
        G_thread = New Thread(AddressOf ThreadFun)
        G_thread.Start()
    End Sub

    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        saveSeting()
        If Not IsNothing(G_thread) Then
            If G_thread.IsAlive = True Then  '判断线程是否存活
                G_thread.Abort()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reload rereads the stored value. An empty setting gives an empty dictionary, so later code
    ''' can rely on G_Dictionary being non-null.
    ''' </summary>
    Sub loadSeting()
        '加载配置文件
        My.Settings.Reload()
        If String.IsNullOrEmpty(My.Settings.SerialPortSettings) Then
            G_Dictionary = New Dictionary(Of String, (Boolean, String, Integer, String, Color))
        Else
            G_Dictionary = JsonConvert.DeserializeObject(Of Dictionary(Of String, (Boolean, String, Integer, String, Color)))(My.Settings.SerialPortSettings)
        End If
    End Sub

    ''' <summary>
    ''' The whole dictionary, including colours, is written to the setting as a single JSON string.
    ''' </summary>
    Sub saveSeting()
        My.Settings.SerialPortSettings = JsonConvert.SerializeObject(G_Dictionary)
    End Sub

    ''' <summary>
    ''' Each pass handles at most one message and then sleeps 10 ms, so throughput tops out near 100
    ''' messages per second. This loop is the only consumer, so Count cannot fall to zero between
    ''' the check and the Dequeue.
    ''' </summary>
    Private Sub ThreadFun()
        While (True)
            If (G_msgqueue.Count > 0) Then
                Dim msg As (String, Color, String)
                ' The nodes enqueue under this lock from their own threads.
                SyncLock G_msgqueue
                    msg = G_msgqueue.Dequeue()
                End SyncLock
                ' Called outside the lock so nodes can keep enqueueing while the grid is updated;
                ' the Invoke inside blocks this thread until the row is added.
                AddMsgToGrid(msg)
            End If
            System.Threading.Thread.Sleep(10)
        End While
    End Sub


    '消息加到Grid 
    Public Sub AddMsgToGrid(ByVal msg As (String, Color, String))
        ' From a worker thread the call re-enters this same method on the UI thread through the
        ' delegate, and only that branch touches the grid.
        If Me.Grid1.InvokeRequired Then
            Dim d As Deleg_AddMsgToGrid = AddressOf AddMsgToGrid
            Me.Grid1.Invoke(d, msg)   '产生线程的方法，并把参数传递过去
        Else
            '插到表格中
            Dim PreviousTime As Date
            ' Rows are scanned from the bottom up, stopping at row 1 because row 0 is the header.
            ' LastTime comes from the bottom row, and PreviousTime from the nearest row whose
            ' column 5 equals this message's port name. With only the header present the loop
            ' never runs, so both keep the default Date.
            Dim LastTime As Date
            '时间取上一行的时间
            For i As Integer = Me.Grid1.Rows - 1 To 1 Step -1
                '第一行数据，取最后一行的时间
                If i = Me.Grid1.Rows - 1 Then
                    Date.TryParseExact(Me.Grid1.Cell(i, 2).Text, "yyyy-MM-dd HH:mm:ss:fff", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, LastTime)
                End If
                If msg.Item1.Equals(Me.Grid1.Cell(i, 5).Text) Then
                    Date.TryParseExact(Me.Grid1.Cell(i, 2).Text, "yyyy-MM-dd HH:mm:ss:fff", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, PreviousTime)
                    Exit For
                End If
            Next

            ' The timestamp is the text before the first underscore in Item3; it must match
            ' "yyyy-MM-dd HH:mm:ss:fff" to parse.
            Dim timetxt As String = msg.Item3.Split("_")(0)

            Dim messagetime As Date
            ' If parsing fails, TryParseExact leaves messagetime at Date.MinValue, which leads to
            ' the overflow handled below.
            Date.TryParseExact(timetxt, "yyyy-MM-dd HH:mm:ss:fff", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, messagetime)

            Dim PreviousIntervalTime As Integer
            Dim LastIntervalTime As Integer

            ' No earlier row to measure from leaves the default Date, and the gap is 0.
            If PreviousTime = Nothing Then
                PreviousIntervalTime = 0
            Else
                ' Assigning the Double to Integer throws when the milliseconds exceed the Integer
                ' range, for example when this message's time did not parse. In that case 65535
                ' is stored instead.
                Try
                    ' Example: the same port's previous row holds 10:00:00:100 and this message
                    ' has 10:00:00:350, so the gap is 250. Converting the Double to Integer rounds
                    ' to the nearest whole number.
                    PreviousIntervalTime = (messagetime - PreviousTime).TotalMilliseconds
                Catch ex As Exception
                    PreviousIntervalTime = 65535
                End Try
            End If
            ' LastTime is still the default Date when the grid had no data rows or the bottom
            ' row's time failed to parse.
            If LastTime = Nothing Then
                LastIntervalTime = 0
            Else
                Try
                    ' Measured against the bottom row whatever its port. The result can be
                    ' negative: a message stamped 12:00:00:900 arriving after a row at
                    ' 12:00:01:000 gives -100.
                    LastIntervalTime = (messagetime - LastTime).TotalMilliseconds
                Catch ex As Exception
                    LastIntervalTime = 65535
                End Try
            End If
            ' Appends the row. Column 0 gets the row index, and the checkbox in column 1 is left
            ' unset.
            Me.Grid1.AddItem("", True)
            Me.Grid1.Cell(Me.Grid1.Rows - 1, 0).Text = Me.Grid1.Rows - 1
            Me.Grid1.Cell(Me.Grid1.Rows - 1, 2).Text = timetxt
            Me.Grid1.Cell(Me.Grid1.Rows - 1, 3).Text = PreviousIntervalTime
            Me.Grid1.Cell(Me.Grid1.Rows - 1, 4).Text = LastIntervalTime
            Me.Grid1.Cell(Me.Grid1.Rows - 1, 5).Text = msg.Item1
            ' The payload is Item3 with every "timestamp_" occurrence removed. Column 6 shows its
            ' length in characters, column 7 its text, and column 8 the StringToHexString form.
            Me.Grid1.Cell(Me.Grid1.Rows - 1, 6).Text = msg.Item3.Replace(timetxt + "_", "").Length
            Me.Grid1.Cell(Me.Grid1.Rows - 1, 7).Text = msg.Item3.Replace(timetxt + "_", "")
            Me.Grid1.Cell(Me.Grid1.Rows - 1, 8).Text = StringToHexString(msg.Item3.Replace(timetxt + "_", ""))
            Me.Grid1.Range(Me.Grid1.Rows - 1, 0, Me.Grid1.Rows - 1, 8).WrapText = True

            ' The whole new row takes the message colour, and focus moves to its first cell.
            Me.Grid1.Range(Me.Grid1.Rows - 1, 0, Me.Grid1.Rows - 1, 8).ForeColor = msg.Item2
            Me.Grid1.Cell(Me.Grid1.Rows - 1, 0).SetFocus()
        End If

    End Sub
    ''' <summary>
    ''' Builds nine columns with row 0 as the header. These column indexes are the ones AddMsgToGrid
    ''' writes to and the CheckBox Tag values point at.
    ''' </summary>
    Public Sub Initgrid()
        With Grid1
            .NewFile()
            .Cols = 9
            .Rows = 1
            .ExtendLastCol = True
            .DisplayRowNumber = True
            .Cell(0, 0).Text = "序号"
            .Cell(0, 1).Text = "选择"
            .Cell(0, 2).Text = "时间"
            .Cell(0, 3).Text = "同串口时间差"
            .Cell(0, 4).Text = "时间差"
            .Cell(0, 5).Text = "串口名称"
            .Cell(0, 6).Text = "包长"
            .Cell(0, 7).Text = "TEXT"
            .Cell(0, 8).Text = "HEX"

            .Column(0).Width = 50
            .Column(1).Width = 20
            .Column(1).CellType = CellTypeEnum.CheckBox
            .Column(2).Width = 150
            .Column(3).Width = 50
            .Column(4).Width = 50
            .Column(5).Width = 100
            .Column(6).Width = 50
            .Column(7).Width = 300
            .Column(8).Width = 300
            .Column(6).Alignment = AlignmentEnum.CenterCenter
            .Column(2).Alignment = AlignmentEnum.CenterCenter
            .Column(3).Alignment = AlignmentEnum.CenterCenter
            .Column(4).Alignment = AlignmentEnum.CenterCenter
            .Column(5).Alignment = AlignmentEnum.CenterCenter
            .Column(6).Alignment = AlignmentEnum.CenterCenter
            .Column(7).Alignment = AlignmentEnum.CenterCenter
            .Column(8).Alignment = AlignmentEnum.CenterCenter
            .HighLightMode = HighLightModeEnum.Row

        End With
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        '设置串口
        Dim setbox As New SetingSerialPort()
        ' The dialog gets the same dictionary instance. On OK, whatever the dialog's G_Dictionary
        ' then refers to replaces ours.
        setbox.G_Dictionary = G_Dictionary
        setbox.ShowDialog()
        If setbox.DialogResult = DialogResult.OK Then
            G_Dictionary = setbox.G_Dictionary
        End If

    End Sub

    ''' <summary>
    ''' Open or close is chosen by the button's current text. The settings button is disabled while
    ''' ports are open, so G_Dictionary cannot change under the open nodes.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        '打开串口
        If ToolStripButton1.Text.Equals("打开") Then
            ToolStripButton1.Text = "关闭"
            ToolStripButton2.Enabled = False

            '打开串口，开始接收线程
            For Each item In G_Dictionary
                If item.Value.Item1 = True Then
                    Dim node As New CommuniNode(item.Value.Item2, item.Value.Item3, item.Value.Item4, item.Value.Item5, G_msgqueue)
                    ' Dictionary.Add throws if two enabled entries share the same Item4.
                    G_SerialPortli.Add(item.Value.Item4, node)
                    node.SetSerialPortOpen(True)
                End If
            Next

            Button2.Text = "停止接收"
            Button2.BackColor = Color.Red
            ' Receiving is switched on straight after opening, and Button2's text is kept in step
            ' with it.
            SetReadFlag(True)
        Else
            ToolStripButton1.Text = "打开"
            ToolStripButton2.Enabled = True

            ' Every node is closed and reading stops before the dictionary is cleared; the combo
            ' box is emptied because its aliases now refer to closed nodes.
            For Each item In G_SerialPortli
                item.Value.SetSerialPortOpen(False)
            Next

            Button2.Text = "开始接收"
            Button2.BackColor = Color.Green

            SetReadFlag(False)

            G_SerialPortli.Clear()

            ComboBox1.Items.Clear()
            ComboBox1.Text = ""

        End If


    End Sub

    ''' <summary>
    ''' Only nodes open at this moment get the new setting; nodes opened later are not updated here.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If IsNothing(G_SerialPortli) Then
            Return
        Else
            If G_SerialPortli.Count = 0 Then
                Return
            End If
        End If

        For Each item In G_SerialPortli
            item.Value.SetShowHex(CheckBox1.Checked)
        Next

    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If IsNothing(G_SerialPortli) Then
            Return
        Else
            If G_SerialPortli.Count = 0 Then
                Return
            End If
        End If
        For Each item In G_SerialPortli
            item.Value.SetSendHex(CheckBox2.Checked)
        Next

    End Sub

    '扩展发送的下拉列表
    Private Sub ComboBox1_DropDown(sender As Object, e As EventArgs) Handles ComboBox1.DropDown

        ' The list is rebuilt from the open nodes' aliases every time it drops down, so it stays
        ' empty while no port is open.
        ComboBox1.Items.Clear()

        If IsNothing(G_SerialPortli) Then
            Return
        Else
            If G_SerialPortli.Count = 0 Then
                Return
            End If
        End If

        For Each item In G_SerialPortli
            ComboBox1.Items.Add(item.Value.G_aliasname)
        Next
    End Sub
    '发送数据
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If IsNothing(G_SerialPortli) Then
            Return
        Else
            If G_SerialPortli.Count = 0 Then
                Return
            End If
        End If

        ' Data goes to the first node whose alias equals the combo text; with no match nothing is
        ' sent.
        For Each item In G_SerialPortli
            If ComboBox1.Text.Equals(item.Value.G_aliasname) Then
                item.Value.SendData(TextBox1.Text.Trim())
                Exit Sub
            End If
        Next

    End Sub
    '清空窗口
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Keeping only the header row means the next message finds no earlier rows, so both of its
        ' gaps are 0.
        Grid1.Rows = 1
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' The receive state is inferred from the button text, so that text must stay in step with
        ' the value passed to SetReadFlag.
        If Button2.Text.Equals("停止接收") Then
            Button2.Text = "开始接收"
            Button2.BackColor = Color.Green
            SetReadFlag(False)
        Else
            Button2.Text = "停止接收"
            Button2.BackColor = Color.Red
            SetReadFlag(True)
        End If


    End Sub


    ''' <summary>
    ''' With no open ports this returns without doing anything, so Button2 then only changes its own
    ''' text and colour.
    ''' </summary>
    Sub SetReadFlag(flag As Boolean)
        If IsNothing(G_SerialPortli) Then
            Return
        Else
            If G_SerialPortli.Count = 0 Then
                Return
            End If
        End If

        For Each item In G_SerialPortli
            item.Value.SetReadFlag(flag)
        Next

    End Sub


    ''' <summary>
    ''' 隐藏显示列
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged, CheckBox6.CheckedChanged, CheckBox5.CheckedChanged, CheckBox4.CheckedChanged, CheckBox9.CheckedChanged, CheckBox8.CheckedChanged, CheckBox7.CheckedChanged
        Dim box = CType(sender, CheckBox)
        ' Each checkbox's Tag must hold a grid column index; a checked box hides that column.
        Dim i As Integer = CType(box.Tag, Integer)
        If box.Checked Then
            Grid1.Column(i).Visible = False
        Else
            Grid1.Column(i).Visible = True
        End If
    End Sub

    Private Sub Grid1_Click(Sender As Object, e As EventArgs) Handles Grid1.Click
        ' The active cell gives the row and column. The header row is skipped, and the row number,
        ' column header and full cell text are shown in the labels and text box.
        Dim rowIndex As Integer = Grid1.ActiveCell.Row
        Dim colIndex As Integer = Grid1.ActiveCell.Col
        If rowIndex > 0 Then
            Me.Xlabel.Text = "RowID:" + Grid1.Cell(rowIndex, 0).Text
            Me.Ylabel.Text = "ColumnName:" + Grid1.Cell(0, colIndex).Text
            Me.TextBox2.Text = Grid1.Cell(rowIndex, colIndex).Text
        End If
    End Sub
End Class
