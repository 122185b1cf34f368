''' <summary>
''' A table's design values, and its live members: column widths, and reading and writing its content
''' from an Excel sheet or a text table (UTF-8, a line a row, cells split by tabs, the headers first).
''' A relative file name is taken from the program's folder.
''' </summary>
Public Class TableProps
    Inherits BoxProps
    Private ReadOnly grid As DataGridView
    Public Property AllowUserToAddRows As String
    Public Property AllowUserToDeleteRows As String
    Public Property AllowUserToOrderColumns As String
    Public Property AllowUserToResizeColumns As String
    Public Property AllowUserToResizeRows As String
    Public Property CellBorderStyle As String
    Public Property ColumnHeadersHeight As String
    Public Property ColumnHeadersVisible As String
    ''' <summary>The column headers, quoted and split by commas.</summary>
    Public Property Columns As String
    Public Property ColumnsCount As String
    Public Property DefaultCellStyleBackColor As String
    Public Property DefaultCellStyleForeColor As String
    Public Property DefaultCellStyleSelectionBackColor As String
    Public Property DefaultCellStyleSelectionForeColor As String
    Public Property EditMode As String
    Public Property GridColor As String
    Public Property HeightOfRows As String
    Public Property MultiSelect As String
    Public Property ReadOnlyTable As String
    Public Property RowHeadersVisible As String
    ''' <summary>The rows split by commas, a row's quoted cells split by "|".</summary>
    Public Property Rows As String
    Public Property RowsCount As String
    Public Property ScrollBars As String
    Public Property SelectedColumns As String
    Public Property SelectedItemsValue As String
    Public Property SelectedRows As String
    Public Property SelectionMode As String
    Public Property WidthOfColumns As String

    Public Sub New(grid As DataGridView)
        Me.grid = grid
    End Sub

    Public Overrides Sub Apply(c As Control)
        MyBase.Apply(c)
        If Not ToColor(BackColor).IsEmpty Then grid.BackgroundColor = ToColor(BackColor)
        grid.ColumnHeadersVisible = DaOrNet(ColumnHeadersVisible)
        grid.RowHeadersVisible = DaOrNet(RowHeadersVisible)
        grid.ColumnHeadersHeight = CInt(ColumnHeadersHeight)
        grid.DefaultCellStyle.BackColor = ToColor(DefaultCellStyleBackColor)
        grid.DefaultCellStyle.ForeColor = ToColor(DefaultCellStyleForeColor)
        grid.DefaultCellStyle.SelectionBackColor = ToColor(DefaultCellStyleSelectionBackColor)
        grid.DefaultCellStyle.SelectionForeColor = ToColor(DefaultCellStyleSelectionForeColor)
        If Not ToColor(GridColor).IsEmpty Then grid.GridColor = ToColor(GridColor)
        Dim lines As New List(Of String()) From {Cells(Columns, ","c)}
        lines.AddRange(Rows.Split(","c).Select(Function(row) Cells(row, "|"c)))
        Fill(lines)
        For i = 0 To grid.Columns.Count - 1
            grid.Columns(i).Width = CInt(WidthOfColumns.Split(","c)(i))
        Next
        For i = 0 To grid.Rows.Count - 1
            grid.Rows(i).Height = CInt(HeightOfRows.Split(","c)(i))
        Next
    End Sub

    ''' <summary>A column's width, live.</summary>
    Public Property Columnswidth(i As Integer) As Integer
        Get
            Return grid.Columns(i).Width
        End Get
        Set(value As Integer)
            grid.Columns(i).Width = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the workbook's sheet named by sheet less its trailing "$" ("Food list$" is "Food list"),
    ''' its first row giving the headers. A sheet the workbook lacks is named in a message, and the
    ''' table stays as it was.
    ''' </summary>
    Public Sub OpenExcel(file As String, sheet As String)
        Using stream = IO.File.OpenRead(Path.Combine(RunProj.pPath, file)), reader = ExcelReaderFactory.CreateReader(stream)
            Do
                If UCase(reader.Name & "$") = UCase(sheet) Then
                    Dim lines As New List(Of String())
                    While reader.Read()
                        lines.Add(Enumerable.Range(0, reader.FieldCount).Select(Function(i) Convert.ToString(reader.GetValue(i))).ToArray())
                    End While
                    Fill(lines)
                    Return
                End If
            Loop While reader.NextResult()
        End Using
        MessageBox.Show("The workbook " & file & " has no sheet """ & sheet.Substring(0, sheet.Length - 1) & """.")
    End Sub

    Public Sub Opentable(file As String)
        Fill(IO.File.ReadAllLines(Path.Combine(RunProj.pPath, file)).Select(Function(line) line.Split(ControlChars.Tab)).ToList())
    End Sub

    Public Sub Savetable(file As String)
        IO.File.WriteAllLines(Path.Combine(RunProj.pPath, file), Content().Select(Function(line) String.Join(ControlChars.Tab, line)))
    End Sub

    ''' <summary>The headers, then every row but the empty new-row line, as text: what Savetable writes and Print dialog prints.</summary>
    Friend Function Content() As List(Of String())
        Dim lines As New List(Of String()) From {grid.Columns.Cast(Of DataGridViewColumn).Select(Function(column) column.HeaderText).ToArray()}
        lines.AddRange(grid.Rows.Cast(Of DataGridViewRow).Where(Function(row) Not row.IsNewRow).Select(Function(row) row.Cells.Cast(Of DataGridViewCell).Select(Function(cell) Convert.ToString(cell.Value)).ToArray()))
        Return lines
    End Function

    ''' <summary>Replaces the table's columns and rows: the first line gives the headers.</summary>
    Private Sub Fill(lines As List(Of String()))
        grid.Rows.Clear()
        grid.Columns.Clear()
        For Each header In If(lines.FirstOrDefault(), {})
            grid.Columns.Add(header, header)
        Next
        For Each line In lines.Skip(1)
            grid.Rows.Add(line)
        Next
    End Sub

    ''' <summary>The quoted cells of a design list split by separator.</summary>
    Private Shared Function Cells(list As String, separator As Char) As String()
        Return list.Split(separator).Select(Function(cell) cell.Trim().Trim(""""c)).ToArray()
    End Function
End Class
