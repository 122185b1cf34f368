''' <summary>
''' Tests for a WinForms program, with each control looked up by a "Window.Object" unique name
''' through Find and each UI check run inside OnUi, whose function's return value comes back to the
''' test. They check the start layout and the table's text from Shown(), real typing through
''' xdotool, name lookup, the close rules and yes/no parsing. The last test runs the whole program
''' in its own AppDomain to see that closing Window1 ends it with code 0.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsWindow1WithTheFoodTable()
        OnUi(Function()
                 Dim window As Form = Find("Window1.Window1")
                 Dim table As DataGridView = Find("Window1.Table1")
                 Dim screen = Windows.Forms.Screen.PrimaryScreen.Bounds
                 Assert.True(window.Visible)
                 Assert.Equal("Window1", window.Text)
                 Assert.Equal(New Size(503, 363), window.ClientSize)
                 ' Left and right margins are equal when 2*Left + Width = screen width; for
                 ' example, a 1920 screen with Width 519 and Left 700 gives 1400+519-1920 = -1,
                 ' which is in range, so the ±1 allows an odd leftover pixel.
                 Assert.InRange(2 * window.Left + window.Width - screen.Width, -1, 1)
                 Assert.InRange(2 * window.Top + window.Height - screen.Height, -1, 1)
                 Assert.Equal(Color.FromArgb(235, 233, 237), window.BackColor)
                 Assert.Equal(New Rectangle(0, 0, 507, 303), table.Bounds)
                 Assert.Equal(AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, table.Anchor)
                 Assert.False(table.RowHeadersVisible)
                 ' Open and Save sit on the upper row at 308, and Preview and Print on the lower
                 ' row at 336.
                 Assert.Equal({308, 308, 336, 336}, {"Open", "Save", "Preview", "Print"}.Select(Function(b) CType(Find("Window1." & b & "Button"), Control).Top))
                 Assert.Equal(165, Find("Window1.PreviewButton").Width)
                 Assert.Equal("Excel's sheet name", Find("Window1.Label1").Text)
                 Assert.Equal("Food list", Find("Window1.TextSheetName").Text)
                 Assert.All({"OpenButton", "SaveButton", "PreviewButton", "PrintButton", "Label1", "TextSheetName"}, Sub(name) Assert.Equal(AnchorStyles.Bottom, Find("Window1." & name).Anchor))
                 Assert.Equal({30, 250}, table.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Width))
                 Return True
             End Function)
        ' The table text has a header line and then one pipe-separated line per row; StartsWith
        ' lets further rows follow.
        Assert.StartsWith("Number|Food" & vbLf & "1|Bread" & vbLf & "2|Milk", Shown())
    End Sub

    ''' <summary>Keys typed into the sheet-name box, as a user types them; AllowInput other than All takes only the characters it lists.</summary>
    <Fact>
    Public Sub TypingReachesTheSheetNameBox()
        Dim box = Find("Window1.TextSheetName")
        Dim type = Function(keys As String)
                       Dim centre = OnUi(Function()
                                             ' Clearing the box first leaves only this call's keys
                                             ' in the result.
                                             box.Text = ""
                                             Return box.PointToScreen(New Point(box.Width \ 2, box.Height \ 2))
                                         End Function)
                       ' The real pointer clicks the box centre to focus it, then types with 30 ms
                       ' between keys; the 500 ms sleep after exit lets queued key messages reach
                       ' the box.
                       Process.Start("xdotool", $"mousemove {centre.X} {centre.Y} click 1 sleep 0.3 type --delay 30 ""{keys}""").WaitForExit()
                       Thread.Sleep(500)
                       Return OnUi(Function() box.Text)
                   End Function
        Assert.Equal("Drinks 2;", type("Drinks 2;"))
        box.Props.AllowInput = "0123456789"
        Try
            ' With digits only, "Drinks 2;" keeps just "2".
            Assert.Equal("2", type("Drinks 2;"))
        Finally
            ' Restores All so that later typing is not filtered.
            box.Props.AllowInput = "All"
        End Try
    End Sub

    <Fact>
    Public Sub EveryObjectIsFoundByItsUniqueName()
        For Each name In {"Window1.Table1", "Window1.Open dialog1", "Window1.Save dialog1", "Window1.Print dialog1", "Window1.TextSheetName", "_Useful objects._Files and paths"}
            ' The part after the first dot is the object's Name, for example "_Files and paths".
            Assert.Equal(name.Split("."c)(1), Find(name).Props.Name)
        Next
        ' An unknown name throws rather than returning Nothing.
        Assert.Throws(Of KeyNotFoundException)(Function() Find("Window1.Table2"))
    End Sub

    ''' <summary>Only a main form, or any form once the program is closing, closes for real; ForbidClose blocks even that.</summary>
    <Fact>
    Public Sub CloseRule()
        OnUi(Function()
                 Dim window = Find("Window1.Window1")
                 Dim useful As Form = Find("_Useful objects._Useful objects")
                 useful.Show()
                 useful.Close()
                 Assert.False(useful.Visible)
                 ' A form that is not the main form is only hidden by Close, not disposed.
                 Assert.False(useful.IsDisposed)
                 window.Props.ForbidClose = "Yes"
                 window.Close()
                 window.Props.ForbidClose = "No"
                 Assert.True(window.Visible)
                 Return True
             End Function)
    End Sub

    <Fact>
    Public Sub YesAndNoValues()
        Assert.True(DaOrNet("Yes"))
        Assert.True(DaOrNet("YES"))
        Assert.False(DaOrNet("No"))
        ' Nothing counts as no.
        Assert.False(DaOrNet(Nothing))
        Assert.True(returnBoolean(True))
        Assert.False(returnBoolean(False))
        Assert.True(returnBoolean("yes"))
        ' Text is matched only as "yes" in any case, so "Да" gives False.
        Assert.False(returnBoolean("Да"))
    End Sub

    <Fact>
    Public Sub ClosingWindow1EndsTheProgram()
        Dim domain = AppDomain.CreateDomain("closing", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Dim code = -1
        ' ExecuteAssembly blocks until the entry point returns, so it runs on its own thread, and
        ' code stays -1 unless it returns.
        Dim main As New Thread(Sub() code = domain.ExecuteAssembly(GetType(Start).Assembly.Location))
        main.Start()
        ' DoCallBack runs CloseWindow1 inside the program's domain, where its shared state lives.
        domain.DoCallBack(AddressOf CloseWindow1)
        Assert.True(main.Join(30000))
        Assert.Equal(0, code)
    End Sub

    ''' <summary>In the program's own domain: waits for Initial to end, then closes Window1 as its close box does.</summary>
    Private Shared Sub CloseWindow1()
        ' Waits up to 60 s until f is set and initialisation has finished, so Window1 exists.
        SpinWait.SpinUntil(Function() RunProj.f IsNot Nothing AndAlso Not RunProj.isINITIALIZATED, 60000)
        Dim window As Form = RunProj.GetObjFromUniqName("Window1.Window1")
        ' Invoke runs Close on the thread that owns the form.
        window.Invoke(New Action(AddressOf window.Close))
    End Sub
End Class
