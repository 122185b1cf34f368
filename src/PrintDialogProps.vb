''' <summary>
''' A print dialog's design values, and the document they draw: the Printtext heading, then the
''' table of the same form named by Printtable as a grid of its headers and cells, with the table's
''' column widths, centred when TableOnCenter is Yes, inside the Padding margins, in the dialog's
''' font and DialogColor. Rows that do not fit go on further pages.
''' </summary>
Public Class PrintDialogProps
    Inherits RunProps
    Private ReadOnly owner As runPrD
    Public Property Copies As String
    Public Property DialogColor As String
    Public Property FontBold As String
    Public Property FontFamily As String
    Public Property FontItalic As String
    Public Property FontSize As String
    Public Property FontStrikeout As String
    Public Property FontUnderline As String
    Public Property FromPage As String
    Public Property ToPage As String
    Public Property PaddingBottom As String
    Public Property PaddingLeft As String
    Public Property PaddingRight As String
    Public Property PaddingTop As String
    Public Property PrintDocument As String
    Public Property PrintObject As String
    Public Property PrintPicture As String
    Public Property PrintTable As String
    Public Property PrintText As String
    Public Property TableOnCenter As String
    ''' <summary>The next row to draw, and the number of the page being drawn.</summary>
    Private row, page As Integer

    Public Sub New(owner As runPrD)
        Me.owner = owner
    End Sub

    Public Sub ShowPrevDialog()
        Using preview As New PrintPreviewDialog
            preview.Document = owner.Document
            preview.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Shows the print dialog with Copies and the pages FromPage to ToPage, and prints on OK. Mono's
    ''' preview leaves its own controller on the document, so the standard one is set again.
    ''' </summary>
    Public Sub ShowPrinDialog()
        Using dialog As New System.Windows.Forms.PrintDialog
            dialog.Document = owner.Document
            dialog.AllowSomePages = True
            dialog.PrinterSettings.Copies = CShort(Copies)
            dialog.PrinterSettings.FromPage = CInt(FromPage)
            dialog.PrinterSettings.ToPage = CInt(ToPage)
            owner.Document.PrintController = New StandardPrintController
            If dialog.ShowDialog() = DialogResult.OK Then owner.Document.Print()
        End Using
    End Sub

    Public Sub BeginPrint(sender As Object, e As PrintEventArgs)
        row = 0
        page = 0
    End Sub

    ''' <summary>Draws the next page. Pages before FromPage, when only some pages print, are drawn on a scratch picture.</summary>
    Public Sub PrintPage(sender As Object, e As PrintPageEventArgs)
        Dim settings = e.PageSettings.PrinterSettings
        Dim some = settings.PrintRange = PrintRange.SomePages
        Dim content = Table().Props.Content()
        Dim rows = content.Count - 1
        Using scratch As New Bitmap(1, 1), scratchGraphics = Graphics.FromImage(scratch)
            Do
                page += 1
                DrawPage(If(some AndAlso page < settings.FromPage, scratchGraphics, e.Graphics), e.PageBounds, Not CType(sender, PrintDocument).PrintController.IsPreview, content)
            Loop While some AndAlso page < settings.FromPage AndAlso row < rows
        End Using
        e.HasMorePages = row < rows AndAlso Not (some AndAlso page >= settings.ToPage)
    End Sub

    Private Function Table() As runTl
        Return RunProj.GetObjFromUniqName(owner.MyObj.MyForm.obj.Props.Name & "." & PrintTable)
    End Function

    ''' <summary>
    ''' Lays the page out in hundredths of an inch, as the page bounds come. A preview draws it so; on
    ''' a printer Mono places text in points whatever the page unit, so there it is drawn in points.
    ''' content is the table's headers, then its rows, as Content gives them.
    ''' </summary>
    Private Sub DrawPage(g As Graphics, bounds As Rectangle, printer As Boolean, content As List(Of String()))
        Dim scale = 1.0F
        If printer Then
            g.PageUnit = GraphicsUnit.Point
            scale = 0.72F
        End If
        Dim place = Function(x As Single, y As Single, width As Single, height As Single) New RectangleF(x * scale, y * scale, width * scale, height * scale)
        Dim area = Rectangle.FromLTRB(bounds.Left + CInt(PaddingLeft), bounds.Top + CInt(PaddingTop), bounds.Right - CInt(PaddingRight), bounds.Bottom - CInt(PaddingBottom))
        Dim widths = Table().Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Width).ToList()
        Using font = ToFont(FontFamily, FontSize, FontBold, FontItalic, FontStrikeout, FontUnderline),
              brush As New SolidBrush(ToColor(DialogColor)), pen As New Pen(ToColor(DialogColor))
            Dim height = font.GetHeight(100) + 4
            Dim y As Single = area.Top
            If page = 1 Then
                g.DrawString(PrintText, font, brush, place(area.Left, y, area.Width, height))
                y += height * 2
            End If
            Dim x0 = area.Left
            If DaOrNet(TableOnCenter) Then x0 += (area.Width - widths.Sum()) \ 2
            Dim drawRow = Sub(cells As String())
                              Dim x = x0
                              For Each pair In widths.Zip(cells, Function(width, text) New With {width, text})
                                  Dim cell = place(x, y, pair.Width, height)
                                  g.DrawRectangle(pen, cell.X, cell.Y, cell.Width, cell.Height)
                                  g.DrawString(pair.text, font, brush, cell)
                                  x += pair.Width
                              Next
                              y += height
                          End Sub
            drawRow(content(0))
            While row < content.Count - 1 AndAlso y + height <= area.Bottom
                drawRow(content(row + 1))
                row += 1
            End While
        End Using
    End Sub
End Class
