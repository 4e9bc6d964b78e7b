' Stand-in for the commercial FlexCell grid control, which no registry serves: only the members that
' MultiSerialPortCommu calls, drawn by a DataGridView. Row 0 is the header row and column 0 an
' ordinary column, so rows 1 and up are the DataGridView's rows 0 and up.
Public Enum CellTypeEnum
    TextBox
    CheckBox
End Enum

Public Enum AlignmentEnum
    General
    CenterCenter
End Enum

Public Enum HighLightModeEnum
    None
    Row
End Enum

Public Class Grid
    Inherits Control

    Friend ReadOnly View As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .RowHeadersVisible = False}
    Private m_active As Cell

    ''' <summary>
    ''' In this stub the value is only stored and nothing reads it, so the wheel scrolls at the
    ''' DataGridView's own pace, whereas in FlexCell it sets how far each wheel notch scrolls the
    ''' grid.
    ''' </summary>
    Public Property MouseWheelSpeed As Short
    Public Property DisplayRowNumber As Boolean

    Public Sub New()
        Controls.Add(View)
        m_active = New Cell(Me, 0, 0)
        AddHandler View.CellClick, Sub(sender, e)
                                       m_active = New Cell(Me, e.RowIndex + 1, Math.Max(e.ColumnIndex, 0))
                                       OnClick(e)
                                   End Sub
    End Sub

    Public Shadows WriteOnly Property DefaultFont As Font
        Set(value As Font)
            View.Font = value
            View.DefaultCellStyle.Font = value
        End Set
    End Property

    ''' <summary>Empties the grid: no columns and no rows.</summary>
    Public Sub NewFile()
        View.Rows.Clear()
        View.Columns.Clear()
    End Sub

    Public WriteOnly Property Cols As Integer
        Set(value As Integer)
            While View.Columns.Count > value
                View.Columns.RemoveAt(View.Columns.Count - 1)
            End While
            While View.Columns.Count < value
                View.Columns.Add(New DataGridViewTextBoxColumn With {.SortMode = DataGridViewColumnSortMode.NotSortable})
            End While
        End Set
    End Property

    ''' <summary>The header row counts, so Rows = 1 leaves the header alone.</summary>
    Public Property Rows As Integer
        Get
            Return View.Rows.Count + 1
        End Get
        Set(value As Integer)
            If value <= 1 Then
                View.Rows.Clear()
            End If
            While View.Rows.Count > value - 1
                View.Rows.RemoveAt(View.Rows.Count - 1)
            End While
            While View.Rows.Count < value - 1
                View.Rows.Add()
            End While
        End Set
    End Property

    Public WriteOnly Property ExtendLastCol As Boolean
        Set(value As Boolean)
            If View.Columns.Count > 0 Then
                View.Columns(View.Columns.Count - 1).AutoSizeMode = If(value, DataGridViewAutoSizeColumnMode.Fill, DataGridViewAutoSizeColumnMode.NotSet)
            End If
        End Set
    End Property

    Public WriteOnly Property HighLightMode As HighLightModeEnum
        Set(value As HighLightModeEnum)
            View.SelectionMode = If(value = HighLightModeEnum.Row, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
        End Set
    End Property

    ''' <summary>Appends a row; text holds the cells' texts separated by tabs.</summary>
    Public Sub AddItem(text As String, redraw As Boolean)
        Dim index As Integer = View.Rows.Add()
        If DisplayRowNumber Then
            View.Rows(index).Cells(0).Value = (index + 1).ToString()
        End If
        If text <> "" Then
            Dim parts() As String = text.Split(ControlChars.Tab)
            For col As Integer = 0 To Math.Min(parts.Length, View.Columns.Count) - 1
                View.Rows(index).Cells(col).Value = parts(col)
            Next
        End If
        If redraw Then
            View.Invalidate()
        End If
    End Sub

    Public Function Cell(row As Integer, col As Integer) As Cell
        Return New Cell(Me, row, col)
    End Function

    Public Function Column(col As Integer) As Column
        Return New Column(Me, col)
    End Function

    Public Function Range(row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer) As Range
        Return New Range(Me, row1, col1, row2, col2)
    End Function

    ''' <summary>The cell last clicked or given the focus.</summary>
    Public ReadOnly Property ActiveCell As Cell
        Get
            Return m_active
        End Get
    End Property

    Friend Sub Activate(target As Cell)
        m_active = target
        If target.Row > 0 Then
            View.CurrentCell = View.Rows(target.Row - 1).Cells(target.Col)
        End If
    End Sub
End Class

Public Class Cell
    Private ReadOnly m_grid As Grid
    Public ReadOnly Property Row As Integer
    Public ReadOnly Property Col As Integer

    Friend Sub New(grid As Grid, row As Integer, col As Integer)
        m_grid = grid
        Me.Row = row
        Me.Col = col
    End Sub

    Public Property Text As String
        Get
            If Row = 0 Then
                Return m_grid.View.Columns(Col).HeaderText
            End If
            Return If(m_grid.View.Rows(Row - 1).Cells(Col).Value, "").ToString()
        End Get
        Set(value As String)
            If Row = 0 Then
                m_grid.View.Columns(Col).HeaderText = value
            Else
                m_grid.View.Rows(Row - 1).Cells(Col).Value = value
            End If
        End Set
    End Property

    ''' <summary>Makes this the active cell and scrolls it into view.</summary>
    Public Sub SetFocus()
        m_grid.Activate(Me)
    End Sub
End Class

Public Class Column
    Private ReadOnly m_column As DataGridViewColumn
    Private ReadOnly m_grid As Grid

    Friend Sub New(grid As Grid, col As Integer)
        m_grid = grid
        m_column = grid.View.Columns(col)
    End Sub

    ''' <summary>An extended last column keeps at least this width.</summary>
    Public WriteOnly Property Width As Integer
        Set(value As Integer)
            m_column.Width = value
            If m_column.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill Then
                m_column.MinimumWidth = value
            End If
        End Set
    End Property

    Public Property Visible As Boolean
        Get
            Return m_column.Visible
        End Get
        Set(value As Boolean)
            m_column.Visible = value
        End Set
    End Property

    Public WriteOnly Property Alignment As AlignmentEnum
        Set(value As AlignmentEnum)
            m_column.DefaultCellStyle.Alignment = If(value = AlignmentEnum.CenterCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.NotSet)
        End Set
    End Property

    ''' <summary>Setting it puts a column of that kind in this one's place, with its header and width.</summary>
    Public WriteOnly Property CellType As CellTypeEnum
        Set(value As CellTypeEnum)
            Dim replacement As DataGridViewColumn = If(value = CellTypeEnum.CheckBox, New DataGridViewCheckBoxColumn(), New DataGridViewTextBoxColumn())
            replacement.HeaderText = m_column.HeaderText
            replacement.Width = m_column.Width
            replacement.SortMode = DataGridViewColumnSortMode.NotSortable
            Dim index As Integer = m_column.Index
            m_grid.View.Columns.RemoveAt(index)
            m_grid.View.Columns.Insert(index, replacement)
        End Set
    End Property
End Class

Public Class Range
    Private ReadOnly m_cells As New List(Of DataGridViewCell)

    Friend Sub New(grid As Grid, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
        For row As Integer = Math.Max(row1, 1) To row2
            For col As Integer = col1 To col2
                m_cells.Add(grid.View.Rows(row - 1).Cells(col))
            Next
        Next
    End Sub

    Public WriteOnly Property WrapText As Boolean
        Set(value As Boolean)
            For Each item In m_cells
                item.Style.WrapMode = If(value, DataGridViewTriState.True, DataGridViewTriState.False)
            Next
        End Set
    End Property

    Public WriteOnly Property ForeColor As Color
        Set(value As Color)
            For Each item In m_cells
                item.Style.ForeColor = value
            Next
        End Set
    End Property
End Class
