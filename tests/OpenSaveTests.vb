Public Class OpenSaveTests
    Private Shared ReadOnly workbook As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Two sheets.XLSX")

    Private Shared Sub TypeSheetName(name As String)
        OnUi(Sub() Find("Window1.TextSheetName").Props.Text = name)
    End Sub

    ''' <summary>The sheet named in the box, with "$" added, from a workbook whose extension is in capitals.</summary>
    <Fact>
    Public Sub OpenShowsTheSheetNamedInTheBox()
        TypeSheetName("Drinks")
        Click("Window1.OpenButton", Choose(workbook))
        TypeSheetName("Food list")
        Assert.Equal("Drink|Price" & vbLf & "Tea|2" & vbLf & "Coffee|3", Shown())
        ShowFoodTable()
    End Sub

    ''' <summary>A sheet the workbook lacks, an empty box too, is named in a message and the table stays as it was.</summary>
    <Fact>
    Public Sub ASheetTheWorkbookLacksIsNamedInAMessage()
        Dim before = Shown()
        For Each name In {"Snacks", ""}
            Dim message As String = Nothing
            TypeSheetName(name)
            ' Mono's message box draws its text itself, from this field.
            Click("Window1.OpenButton", Choose(workbook), Sub(box)
                                                              message = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                                                              Accept(box)
                                                          End Sub)
            Assert.Contains("""" & name & """", message)
            Assert.Equal(before, Shown())
        Next
        TypeSheetName("Food list")
    End Sub

    <Fact>
    Public Sub OpenShowsATextTable()
        Dim file = Path.GetTempFileName() & ".txt"
        IO.File.WriteAllLines(file, {"Name" & vbTab & "Кол-во", "Soup" & vbTab & "2", "Tea" & vbTab & ""})
        Click("Window1.OpenButton", Choose(file))
        Assert.Equal("Name|Кол-во" & vbLf & "Soup|2" & vbLf & "Tea|", Shown())
        ShowFoodTable()
    End Sub

    ''' <summary>An edited cell is saved, and opening the file again shows the same headers and cells.</summary>
    <Fact>
    Public Sub SaveWritesWhatOpenReadsBack()
        OnUi(Sub() Find("Window1.Table1").Rows(1).Cells(1).Value = "Oat milk")
        Dim saved = Shown()
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Click("Window1.SaveButton", Choose(file))
        Assert.Equal(6, IO.File.ReadAllLines(file).Length)
        ShowFoodTable()
        Click("Window1.OpenButton", Choose(file))
        Assert.Equal(saved, Shown())
        Assert.Contains("2|Oat milk", saved)
        ShowFoodTable()
    End Sub

    ''' <summary>Cancel in either dialog, a file name typed first, reads and writes nothing.</summary>
    <Fact>
    Public Sub CancelReadsAndWritesNothing()
        Dim before = Shown()
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Dim typeThenCancel = Sub(dialog As Form)
                                 dialog.Controls.OfType(Of ComboBox).First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                 Cancel(dialog)
                             End Sub
        Click("Window1.SaveButton", typeThenCancel)
        Assert.False(IO.File.Exists(file))
        IO.File.WriteAllText(file, "Other" & vbLf & "table")
        Click("Window1.OpenButton", typeThenCancel)
        Assert.Equal(before, Shown())
    End Sub
End Class
