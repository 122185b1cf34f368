''' <summary>
''' Tests printing Table1 through the object "Window1.Print dialog1": the preview, printing to a
''' printer that writes PDFs into the user's PDF folder, and paging of long and empty tables. Pages
''' counts pages by printing through a preview controller, and Pdfs lists the PDFs written so far,
''' so a test can compare the list before and after a print. Tests that load other content end with
''' ShowFoodTable, which puts the food table back.
''' </summary>
Public Class PrintTests
    Private Shared ReadOnly printed As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>The number of pages the document draws, through a preview controller.</summary>
    Private Shared Function Pages(document As PrintDocument) As Integer
        ' Printing runs on the program's thread, and the document's own controller is put back
        ' afterwards so a later Print still goes to the printer, not to a preview.
        Return OnUi(Function()
                        Dim standard = document.PrintController
                        Dim preview As New PreviewPrintController
                        document.PrintController = preview
                        document.Print()
                        document.PrintController = standard
                        Return preview.GetPreviewPageInfo().Length
                    End Function)
    End Function

    ''' <summary>The PDFs the printer stand-in has written so far.</summary>
    Private Shared Function Pdfs() As String()
        ' Before anything has been printed the folder may not exist, and the empty list still
        ' compares with later calls.
        Return If(Directory.Exists(printed), Directory.GetFiles(printed, "*.pdf"), {})
    End Function

    <Fact>
    Public Sub PreviewShowsTheHeadingAboveTheTable()
        Dim shown As PrintDocument = Nothing
        Click("Window1.PreviewButton", Sub(preview)
                                           shown = CType(preview, PrintPreviewDialog).Document
                                           preview.Close()
                                       End Sub)
        Dim dialog = Find("Window1.Print dialog1")
        Assert.Same(dialog.Document, shown)
        Assert.Equal("Table1", dialog.Props.Printtable)
        Assert.Equal("Printout of FoodTable", dialog.Props.Printtext)
        ' The food table fits on a single page.
        Assert.Equal(1, Pages(shown))
    End Sub

    ''' <summary>OK prints the heading and every cell to the printer (the header "Number" is cut to its column's 30); Cancel prints nothing.</summary>
    <Fact>
    Public Sub PrintSendsTheTableToThePrinter()
        Dim before = Pdfs()
        Click("Window1.PrintButton", AddressOf Cancel)
        ' Cancel writes nothing at once, so the pause gives any unwanted print time to appear
        ' before the lists are compared.
        Thread.Sleep(3000)
        Assert.Equal(before, Pdfs())
        Click("Window1.PrintButton", AddressOf Accept)
        Dim pdf As String = Nothing
        ' A new PDF may still be being written when it is first seen, so the conversion with
        ' pdftotext is retried until its text file exists or 30 seconds pass.
        Assert.True(SpinWait.SpinUntil(Function()
                                           pdf = Pdfs().Except(before).FirstOrDefault()
                                           Return pdf IsNot Nothing AndAlso Process.Start("pdftotext", $"""{pdf}"" ""{pdf}.txt""").WaitForExit(10000) AndAlso IO.File.Exists(pdf & ".txt")
                                       End Function, 30000))
        Dim text = IO.File.ReadAllText(pdf & ".txt")
        For Each word In {"Printout of FoodTable", "Food", "1", "Bread", "2", "Milk", "3", "Cheese", "4", "Apples", "5", "Rice"}
            Assert.Contains(word, text)
        Next
    End Sub

    ''' <summary>Rows that do not fit go on further pages, and only the pages asked for print; an empty table prints its heading alone.</summary>
    <Fact>
    Public Sub PagesOfLongAndEmptyTables()
        Dim dialog = Find("Window1.Print dialog1")
        dialog.Props.Printtable = "Table1"
        Dim file = Path.GetTempFileName()
        ' Each of the 200 lines is one cell: "Row 0" becomes the header, which leaves 199 rows.
        IO.File.WriteAllLines(file, Enumerable.Range(0, 200).Select(Function(i) "Row " & i))
        OnUi(Sub() Find("Window1.Table1").Props.Opentable(file))
        Dim longPages = Pages(dialog.Document)
        Assert.True(longPages > 1)
        Dim settings = dialog.Document.PrinterSettings
        ' With only page 2 asked for, exactly one page must print.
        settings.PrintRange = PrintRange.SomePages
        settings.FromPage = 2
        settings.ToPage = 2
        Assert.Equal(1, Pages(dialog.Document))
        ' Reset so that later Pages calls print every page again.
        settings.PrintRange = PrintRange.AllPages
        ' An empty file gives no header and no rows, and the heading alone still fills one page.
        IO.File.WriteAllText(file, "")
        OnUi(Sub() Find("Window1.Table1").Props.Opentable(file))
        Assert.Equal(1, Pages(dialog.Document))
        ShowFoodTable()
    End Sub
End Class
