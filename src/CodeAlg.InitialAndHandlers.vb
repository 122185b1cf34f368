Partial Module CodeAlg
''' <summary>
''' Builds every object, assigns all design values, loads the controls and finally raises Created.
''' isINITIALIZATED stays True until the Created step, and every handler checks it, so events fired
''' by property assignment run no user code.
''' </summary>
Public Sub Initial()
' Raised before any object exists, so every property write and Load call below meets the early
' exit at the top of each handler, whatever events it fires. Nothing in this routine sets it back
' to False until the controls are loaded and GetAllObjects has run.
RunProj.isINITIALIZATED = True

' iPathShort must be assigned before the next line, which reads it. With the two swapped, iPath
' would be built from whatever iPathShort held before this routine. pPath is read as it already
' stands and is never set here.
RunProj.iPathShort = "Рисунки"
' The short folder name is appended to pPath with no separator inserted between them.
RunProj.iPath = RunProj.pPath & RunProj.iPathShort


' The label text is written before Show, so the progress form appears with "Load..." already in
' place.
ProgressForm.Label1.Text = "Load..."
ProgressForm.Show()
' Lets the progress form paint before the long setup below keeps the message loop busy.
Application.DoEvents()
' ProgressBarValue is a member of ProgressForm itself, separate from the bar's own Value, which is
' set to 0 next. The bar then climbs through fixed steps during construction, property assignment
' and naming.
ProgressForm.ProgressBarValue = 1
ProgressForm.ProgressBar1.Value = 0

#Region "Window1"
' Forms take four Boolean arguments and the ten Window1 children take three, always True, True,
' False. The helper objects of the second form take a name string instead. The arguments are
' positional, so their order has to match each constructor.
Window10Window10.MyObj = New Forms(True, False, True, False)
' Every wrapper built in this routine, on both forms, receives this same proj value, handed over
' one object at a time.
Window10Window10.MyObj.proj = proj
' obj points the wrapper back at the object that holds it in MyObj, so once these assignments are
' done each pair is linked in both directions.
Window10Window10.MyObj.obj = Window10Window10
' VBname repeats the field identifier, here "Window10Window10". The display Name "Window1" is
' assigned much later through Props. The two strings are set independently, and nothing here keeps
' them in step.
Window10Window10.MyObj.VBname = "Window10Window10"
' A form's own MyForm points at itself. Its controls point at it too.
Window10Window10.MyObj.MyObj.MyForm = Window10Window10.MyObj

' ReDims followed by a write to the last slot acts as an append. Forms enter RunProj.f in build
' order: Window1 first, then _Useful objects.
ReDims(RunProj.f, 0, 0)
' The slot written is Length - 1, the one ReDims has just made. Window1 enters RunProj.f before
' the second form does, so a walk over f meets Window1 first.
RunProj.f(RunProj.f.Length - 1) = Window10Window10.MyObj


' A form is listed in its own MyObjs ahead of its controls.
ReDimsO(Window10Window10.MyObj.MyForm.MyObjs, 0,0)
' This is the first append to Window1's MyObjs in the routine. The list built here reads: the
' form, then Table1, the four buttons, the print and open dialogs, the label, the text box and the
' save dialog, in block order.
Window10Window10.MyObj.MyForm.MyObjs(Window10Window10.MyObj.MyForm.MyObjs.Length - 1) = Window10Window10.MyObj

#End Region

#Region "Table10"
' Each control block repeats the form's steps except the RunProj.f append. Only forms enter f,
' while controls enter only their owner's MyObjs.
Window10Table10.MyObj = New Table(True, True, False)
Window10Table10.MyObj.proj = proj
Window10Table10.MyObj.obj = Window10Table10
Window10Table10.MyObj.VBname = "Window10Table10"
' The owner is set before the append below, so the control is registered under Window1.
Window10Table10.MyObj.MyObj.MyForm = Window10Window10.MyObj

' MyForm was set to Window1's wrapper just above, so this grows Window1's list and not a list on
' the table. Reaching it through the control keeps each block identical apart from the field name.
ReDimsO(Window10Table10.MyObj.MyForm.MyObjs, 0,0)
Window10Table10.MyObj.MyForm.MyObjs(Window10Table10.MyObj.MyForm.MyObjs.Length - 1) = Window10Table10.MyObj

#End Region

#Region "OpenButton0"
' The four buttons are constructed the same way and differ only later, in Name, Text, X, Y and
' Width.
Window10OpenButton0.MyObj = New Button(True, True, False)
Window10OpenButton0.MyObj.proj = proj
Window10OpenButton0.MyObj.obj = Window10OpenButton0
Window10OpenButton0.MyObj.VBname = "Window10OpenButton0"
Window10OpenButton0.MyObj.MyObj.MyForm = Window10Window10.MyObj

ReDimsO(Window10OpenButton0.MyObj.MyForm.MyObjs, 0,0)
Window10OpenButton0.MyObj.MyForm.MyObjs(Window10OpenButton0.MyObj.MyForm.MyObjs.Length - 1) = Window10OpenButton0.MyObj

#End Region

#Region "SaveButton0"
Window10SaveButton0.MyObj = New Button(True, True, False)
Window10SaveButton0.MyObj.proj = proj
Window10SaveButton0.MyObj.obj = Window10SaveButton0
Window10SaveButton0.MyObj.VBname = "Window10SaveButton0"
Window10SaveButton0.MyObj.MyObj.MyForm = Window10Window10.MyObj

ReDimsO(Window10SaveButton0.MyObj.MyForm.MyObjs, 0,0)
Window10SaveButton0.MyObj.MyForm.MyObjs(Window10SaveButton0.MyObj.MyForm.MyObjs.Length - 1) = Window10SaveButton0.MyObj

#End Region

#Region "PreviewButton0"
Window10PreviewButton0.MyObj = New Button(True, True, False)
Window10PreviewButton0.MyObj.proj = proj
Window10PreviewButton0.MyObj.obj = Window10PreviewButton0
Window10PreviewButton0.MyObj.VBname = "Window10PreviewButton0"
Window10PreviewButton0.MyObj.MyObj.MyForm = Window10Window10.MyObj

ReDimsO(Window10PreviewButton0.MyObj.MyForm.MyObjs, 0,0)
Window10PreviewButton0.MyObj.MyForm.MyObjs(Window10PreviewButton0.MyObj.MyForm.MyObjs.Length - 1) = Window10PreviewButton0.MyObj


' Progress values only ever increase through this routine and reach 97 before the progress form is
' hidden. They mark position in the code, not measured work.
ProgressForm.ProgressBar1.Value = 6

#End Region

#Region "PrintButton0"
Window10PrintButton0.MyObj = New Button(True, True, False)
Window10PrintButton0.MyObj.proj = proj
Window10PrintButton0.MyObj.obj = Window10PrintButton0
Window10PrintButton0.MyObj.VBname = "Window10PrintButton0"
Window10PrintButton0.MyObj.MyObj.MyForm = Window10Window10.MyObj

ReDimsO(Window10PrintButton0.MyObj.MyForm.MyObjs, 0,0)
Window10PrintButton0.MyObj.MyForm.MyObjs(Window10PrintButton0.MyObj.MyForm.MyObjs.Length - 1) = Window10PrintButton0.MyObj

#End Region

#Region "Print_dialog10"
' The three dialogs are registered in Window1's MyObjs exactly like visible controls, although the
' Controls.Add sequence below leaves them out.
Window10Print_dialog10.MyObj = New PrintDialog(True, True, False)
Window10Print_dialog10.MyObj.proj = proj
Window10Print_dialog10.MyObj.obj = Window10Print_dialog10
Window10Print_dialog10.MyObj.VBname = "Window10Print_dialog10"
Window10Print_dialog10.MyObj.MyObj.MyForm = Window10Window10.MyObj

ReDimsO(Window10Print_dialog10.MyObj.MyForm.MyObjs, 0,0)
Window10Print_dialog10.MyObj.MyForm.MyObjs(Window10Print_dialog10.MyObj.MyForm.MyObjs.Length - 1) = Window10Print_dialog10.MyObj

#End Region

#Region "Open_dialog10"
Window10Open_dialog10.MyObj = New OpenDialog(True, True, False)
Window10Open_dialog10.MyObj.proj = proj
Window10Open_dialog10.MyObj.obj = Window10Open_dialog10
Window10Open_dialog10.MyObj.VBname = "Window10Open_dialog10"
Window10Open_dialog10.MyObj.MyObj.MyForm = Window10Window10.MyObj

ReDimsO(Window10Open_dialog10.MyObj.MyForm.MyObjs, 0,0)
Window10Open_dialog10.MyObj.MyForm.MyObjs(Window10Open_dialog10.MyObj.MyForm.MyObjs.Length - 1) = Window10Open_dialog10.MyObj

#End Region

#Region "Label10"
Window10Label10.MyObj = New Label(True, True, False)
Window10Label10.MyObj.proj = proj
Window10Label10.MyObj.obj = Window10Label10
Window10Label10.MyObj.VBname = "Window10Label10"
Window10Label10.MyObj.MyObj.MyForm = Window10Window10.MyObj

ReDimsO(Window10Label10.MyObj.MyForm.MyObjs, 0,0)
Window10Label10.MyObj.MyForm.MyObjs(Window10Label10.MyObj.MyForm.MyObjs.Length - 1) = Window10Label10.MyObj

#End Region

#Region "TextSheetName0"
' TextBoks is built with the same three arguments as the other children. Its Text is the only
' value from it that the handlers in this module read.
Window10TextSheetName0.MyObj = New TextBoks(True, True, False)
Window10TextSheetName0.MyObj.proj = proj
Window10TextSheetName0.MyObj.obj = Window10TextSheetName0
Window10TextSheetName0.MyObj.VBname = "Window10TextSheetName0"
Window10TextSheetName0.MyObj.MyObj.MyForm = Window10Window10.MyObj

ReDimsO(Window10TextSheetName0.MyObj.MyForm.MyObjs, 0,0)
Window10TextSheetName0.MyObj.MyForm.MyObjs(Window10TextSheetName0.MyObj.MyForm.MyObjs.Length - 1) = Window10TextSheetName0.MyObj

' After the first nine Window1 children the bar reads 11. The save dialog, the second form and its
' ten helpers then take it to 17, 23 and finally 25.
ProgressForm.ProgressBar1.Value = 11
#End Region

#Region "Save_dialog10"
' Save dialog1 is the last Window1 child built. It therefore ends Window1's MyObjs and is also the
' last child to Load and to raise Created.
Window10Save_dialog10.MyObj = New SaveDialog(True, True, False)
Window10Save_dialog10.MyObj.proj = proj
Window10Save_dialog10.MyObj.obj = Window10Save_dialog10
Window10Save_dialog10.MyObj.VBname = "Window10Save_dialog10"
Window10Save_dialog10.MyObj.MyObj.MyForm = Window10Window10.MyObj

ReDimsO(Window10Save_dialog10.MyObj.MyForm.MyObjs, 0,0)
Window10Save_dialog10.MyObj.MyForm.MyObjs(Window10Save_dialog10.MyObj.MyForm.MyObjs.Length - 1) = Window10Save_dialog10.MyObj

#End Region

#Region "_Useful_objects0"
' The second form is built the same way as Window1 and appended to RunProj.f after it. Its
' children below point to it, not to Window1.
_Useful_objects0_Useful_objects0.MyObj = New Forms(True, False, True, False)
' From here the owner changes. The second form's helpers all point MyForm at this form's wrapper,
' so none of them lands in Window1's MyObjs.
_Useful_objects0_Useful_objects0.MyObj.proj = proj
_Useful_objects0_Useful_objects0.MyObj.obj = _Useful_objects0_Useful_objects0
_Useful_objects0_Useful_objects0.MyObj.VBname = "_Useful_objects0_Useful_objects0"
' Like Window1, the second form owns itself, so the append below puts it at the head of its own
' MyObjs.
_Useful_objects0_Useful_objects0.MyObj.MyObj.MyForm = _Useful_objects0_Useful_objects0.MyObj

ReDims(RunProj.f, 0, 0)
' After this write, RunProj.f holds the two forms built in this routine, Window1 and then _Useful
' objects, after whatever it held before Initial began.
RunProj.f(RunProj.f.Length - 1) = _Useful_objects0_Useful_objects0.MyObj


ReDimsO(_Useful_objects0_Useful_objects0.MyObj.MyForm.MyObjs, 0,0)
_Useful_objects0_Useful_objects0.MyObj.MyForm.MyObjs(_Useful_objects0_Useful_objects0.MyObj.MyForm.MyObjs.Length - 1) = _Useful_objects0_Useful_objects0.MyObj

#End Region

#Region "_Screen0"
' The name given to Poleznie is the same one assigned to Props.Name further down.
_Useful_objects0_Screen0.MyObj = New Poleznie("_Screen")
' The helpers run the same proj, obj, VBname and owner steps as the controls. _Useful objects'
' MyObjs ends as the form followed by Screen, Files and paths, Interrupts, System, Registry, Call
' event, Text, Show messange, Date and Advanced tools.
_Useful_objects0_Screen0.MyObj.proj = proj
_Useful_objects0_Screen0.MyObj.obj = _Useful_objects0_Screen0
_Useful_objects0_Screen0.MyObj.VBname = "_Useful_objects0_Screen0"
_Useful_objects0_Screen0.MyObj.MyObj.MyForm = _Useful_objects0_Useful_objects0.MyObj

ReDimsO(_Useful_objects0_Screen0.MyObj.MyForm.MyObjs, 0,0)
_Useful_objects0_Screen0.MyObj.MyForm.MyObjs(_Useful_objects0_Screen0.MyObj.MyForm.MyObjs.Length - 1) = _Useful_objects0_Screen0.MyObj

#End Region

#Region "_Files and paths0"
' The constructor string keeps its spaces, "_Files and paths", while the field and VBname use
' underscores. The spaced form is the one that appears in the open handler's lookup key.
_Useful_objects0_Files_and_paths0.MyObj = New Poleznie("_Files and paths")
_Useful_objects0_Files_and_paths0.MyObj.proj = proj
_Useful_objects0_Files_and_paths0.MyObj.obj = _Useful_objects0_Files_and_paths0
_Useful_objects0_Files_and_paths0.MyObj.VBname = "_Useful_objects0_Files_and_paths0"
_Useful_objects0_Files_and_paths0.MyObj.MyObj.MyForm = _Useful_objects0_Useful_objects0.MyObj

ReDimsO(_Useful_objects0_Files_and_paths0.MyObj.MyForm.MyObjs, 0,0)
_Useful_objects0_Files_and_paths0.MyObj.MyForm.MyObjs(_Useful_objects0_Files_and_paths0.MyObj.MyForm.MyObjs.Length - 1) = _Useful_objects0_Files_and_paths0.MyObj

#End Region

#Region "_Interrupts0"
_Useful_objects0_Interrupts0.MyObj = New Poleznie("_Interrupts")
_Useful_objects0_Interrupts0.MyObj.proj = proj
_Useful_objects0_Interrupts0.MyObj.obj = _Useful_objects0_Interrupts0
_Useful_objects0_Interrupts0.MyObj.VBname = "_Useful_objects0_Interrupts0"
_Useful_objects0_Interrupts0.MyObj.MyObj.MyForm = _Useful_objects0_Useful_objects0.MyObj

ReDimsO(_Useful_objects0_Interrupts0.MyObj.MyForm.MyObjs, 0,0)
_Useful_objects0_Interrupts0.MyObj.MyForm.MyObjs(_Useful_objects0_Interrupts0.MyObj.MyForm.MyObjs.Length - 1) = _Useful_objects0_Interrupts0.MyObj


ProgressForm.ProgressBar1.Value = 17

#End Region

#Region "_System0"
_Useful_objects0_System0.MyObj = New Poleznie("_System")
_Useful_objects0_System0.MyObj.proj = proj
_Useful_objects0_System0.MyObj.obj = _Useful_objects0_System0
_Useful_objects0_System0.MyObj.VBname = "_Useful_objects0_System0"
_Useful_objects0_System0.MyObj.MyObj.MyForm = _Useful_objects0_Useful_objects0.MyObj

ReDimsO(_Useful_objects0_System0.MyObj.MyForm.MyObjs, 0,0)
_Useful_objects0_System0.MyObj.MyForm.MyObjs(_Useful_objects0_System0.MyObj.MyForm.MyObjs.Length - 1) = _Useful_objects0_System0.MyObj

#End Region

#Region "_Registry0"
_Useful_objects0_Registry0.MyObj = New Poleznie("_Registry")
_Useful_objects0_Registry0.MyObj.proj = proj
_Useful_objects0_Registry0.MyObj.obj = _Useful_objects0_Registry0
_Useful_objects0_Registry0.MyObj.VBname = "_Useful_objects0_Registry0"
_Useful_objects0_Registry0.MyObj.MyObj.MyForm = _Useful_objects0_Useful_objects0.MyObj

ReDimsO(_Useful_objects0_Registry0.MyObj.MyForm.MyObjs, 0,0)
_Useful_objects0_Registry0.MyObj.MyForm.MyObjs(_Useful_objects0_Registry0.MyObj.MyForm.MyObjs.Length - 1) = _Useful_objects0_Registry0.MyObj

#End Region

#Region "_Call event0"
' Constructor strings may contain spaces, as "_Call event" does. Only the field names and VBname
' strings replace those spaces with underscores.
_Useful_objects0_Call_event0.MyObj = New Poleznie("_Call event")
_Useful_objects0_Call_event0.MyObj.proj = proj
_Useful_objects0_Call_event0.MyObj.obj = _Useful_objects0_Call_event0
_Useful_objects0_Call_event0.MyObj.VBname = "_Useful_objects0_Call_event0"
_Useful_objects0_Call_event0.MyObj.MyObj.MyForm = _Useful_objects0_Useful_objects0.MyObj

ReDimsO(_Useful_objects0_Call_event0.MyObj.MyForm.MyObjs, 0,0)
_Useful_objects0_Call_event0.MyObj.MyForm.MyObjs(_Useful_objects0_Call_event0.MyObj.MyForm.MyObjs.Length - 1) = _Useful_objects0_Call_event0.MyObj

#End Region

#Region "_Text0"
_Useful_objects0_Text0.MyObj = New Poleznie("_Text")
_Useful_objects0_Text0.MyObj.proj = proj
_Useful_objects0_Text0.MyObj.obj = _Useful_objects0_Text0
_Useful_objects0_Text0.MyObj.VBname = "_Useful_objects0_Text0"
_Useful_objects0_Text0.MyObj.MyObj.MyForm = _Useful_objects0_Useful_objects0.MyObj

ReDimsO(_Useful_objects0_Text0.MyObj.MyForm.MyObjs, 0,0)
_Useful_objects0_Text0.MyObj.MyForm.MyObjs(_Useful_objects0_Text0.MyObj.MyForm.MyObjs.Length - 1) = _Useful_objects0_Text0.MyObj

#End Region

#Region "_Show messange0"
' The spelling "_Show messange" recurs in Props.Name further down. Changing one copy without the
' other leaves the constructor name and the display name different.
_Useful_objects0_Show_messange0.MyObj = New Poleznie("_Show messange")
_Useful_objects0_Show_messange0.MyObj.proj = proj
_Useful_objects0_Show_messange0.MyObj.obj = _Useful_objects0_Show_messange0
_Useful_objects0_Show_messange0.MyObj.VBname = "_Useful_objects0_Show_messange0"
_Useful_objects0_Show_messange0.MyObj.MyObj.MyForm = _Useful_objects0_Useful_objects0.MyObj

ReDimsO(_Useful_objects0_Show_messange0.MyObj.MyForm.MyObjs, 0,0)
_Useful_objects0_Show_messange0.MyObj.MyForm.MyObjs(_Useful_objects0_Show_messange0.MyObj.MyForm.MyObjs.Length - 1) = _Useful_objects0_Show_messange0.MyObj


ProgressForm.ProgressBar1.Value = 23

#End Region

#Region "_Date0"
_Useful_objects0_Date0.MyObj = New Poleznie("_Date")
_Useful_objects0_Date0.MyObj.proj = proj
_Useful_objects0_Date0.MyObj.obj = _Useful_objects0_Date0
_Useful_objects0_Date0.MyObj.VBname = "_Useful_objects0_Date0"
_Useful_objects0_Date0.MyObj.MyObj.MyForm = _Useful_objects0_Useful_objects0.MyObj

ReDimsO(_Useful_objects0_Date0.MyObj.MyForm.MyObjs, 0,0)
_Useful_objects0_Date0.MyObj.MyForm.MyObjs(_Useful_objects0_Date0.MyObj.MyForm.MyObjs.Length - 1) = _Useful_objects0_Date0.MyObj

#End Region

#Region "_Advanced tools0"
_Useful_objects0_Advanced_tools0.MyObj = New Poleznie("_Advanced tools")
_Useful_objects0_Advanced_tools0.MyObj.proj = proj
_Useful_objects0_Advanced_tools0.MyObj.obj = _Useful_objects0_Advanced_tools0
_Useful_objects0_Advanced_tools0.MyObj.VBname = "_Useful_objects0_Advanced_tools0"
_Useful_objects0_Advanced_tools0.MyObj.MyObj.MyForm = _Useful_objects0_Useful_objects0.MyObj

ReDimsO(_Useful_objects0_Advanced_tools0.MyObj.MyForm.MyObjs, 0,0)
_Useful_objects0_Advanced_tools0.MyObj.MyForm.MyObjs(_Useful_objects0_Advanced_tools0.MyObj.MyForm.MyObjs.Length - 1) = _Useful_objects0_Advanced_tools0.MyObj

#End Region


' The bar reads 25 when construction ends. The Controls and stacking steps below raise it only to
' 45 before any property is assigned.
ProgressForm.ProgressBar1.Value = 25
' Only the visible controls go into Window1's Controls. The dialogs are not added, and the _Useful
' objects form receives no controls.
Window10Window10.Controls.Add(Window10Table10)
' The Controls.Add order is not the final stacking, since the BringToFront sequence below reorders
' these seven controls afterwards.
Window10Window10.Controls.Add(Window10OpenButton0)
Window10Window10.Controls.Add(Window10SaveButton0)
Window10Window10.Controls.Add(Window10PreviewButton0)
ProgressForm.ProgressBar1.Value = 27
Window10Window10.Controls.Add(Window10PrintButton0)
Window10Window10.Controls.Add(Window10Label10)
Window10Window10.Controls.Add(Window10TextSheetName0)
' Four values are set back to back with no work between them. The bar simply moves from 30 to 35
' before the stacking step begins.
ProgressForm.ProgressBar1.Value = 30
ProgressForm.ProgressBar1.Value = 32
ProgressForm.ProgressBar1.Value = 34
ProgressForm.ProgressBar1.Value = 35
' Later BringToFront calls end on top. TextSheetName (X 173) is therefore drawn over the right
' edge of Label1 (X 72, width 107, ending at 179) where the two overlap.
Window10Table10.BringToFront()
Window10OpenButton0.BringToFront()
Window10SaveButton0.BringToFront()
Window10PreviewButton0.BringToFront()
Window10PrintButton0.BringToFront()
Window10Print_dialog10.BringToFront()
Window10Open_dialog10.BringToFront()
Window10Label10.BringToFront()
Window10TextSheetName0.BringToFront()
Window10Save_dialog10.BringToFront()
' As before, these five steps have no work between them. The bar reaches 45 just before the first
' property block.
ProgressForm.ProgressBar1.Value = 37
ProgressForm.ProgressBar1.Value = 40
ProgressForm.ProgressBar1.Value = 42
ProgressForm.ProgressBar1.Value = 44
ProgressForm.ProgressBar1.Value = 45

#Region "Window1"
' Every design value passes through PEREVESTI as text. Yes, No, Nothing and colour triplets are
' spelled the same way in every block below.
Window10Window10.Props.AllowRunCopies = PEREVESTI("Yes", True)
Window10Window10.Props.AssociateWithExtensions = PEREVESTI("", True)
Window10Window10.Props.AutoScrollMinSizeHeight = PEREVESTI("0", True)
Window10Window10.Props.AutoScrollMinSizeWidth = PEREVESTI("0", True)
Window10Window10.Props.AutoScrollPositionX = PEREVESTI("0", True)
Window10Window10.Props.AutoScrollPositionY = PEREVESTI("0", True)
Window10Window10.Props.AutoRun = PEREVESTI("No", True)
' Colours are written as "R; G; B;" with a trailing semicolon. Label1 reuses 235; 233; 237; so it
' matches the window background.
Window10Window10.Props.BackColor = PEREVESTI("235; 233; 237;", True)
' Nothing is passed as the text "Nothing", not as the VB keyword. An empty image therefore reaches
' PEREVESTI as a word like any other value.
Window10Window10.Props.BackgroundImage = PEREVESTI("Nothing", True)
Window10Window10.Props.BackgroundImageLayout = PEREVESTI("Tile", True)
' Props is indexed with True here and given the text "Nothing". Each visible-control block writes
' the same value through the same index, while the dialogs and helpers never do.
Window10Window10.Props(True) = PEREVESTI("Nothing", True)
Window10Window10.Props.ControlBox = PEREVESTI("Yes", True)
Window10Window10.Props.Cursor = PEREVESTI("Default", True)
Window10Window10.Props.Enabled = PEREVESTI("Yes", True)
' With ForbidClose No, the close handler goes on to the MainForm check.
Window10Window10.Props.ForbidClose = PEREVESTI("No", True)
Window10Window10.Props.ForbidMaximize = PEREVESTI("No", True)
Window10Window10.Props.ForbidMinimize = PEREVESTI("No", True)
Window10Window10.Props.ForeColor = PEREVESTI("Black", True)
Window10Window10.Props.FormBorderStyle = PEREVESTI("Normal", True)
Window10Window10.Props.Icon = PEREVESTI("Nothing", True)
Window10Window10.Props.Index = PEREVESTI("0", True)
' MainForm Yes is what makes closing or disposing this window end the program in the handlers of
' 1_Window1.vb.
Window10Window10.Props.MainForm = PEREVESTI("Yes", True)
Window10Window10.Props.MainMenuStrip(True) = PEREVESTI("Nothing", True)
Window10Window10.Props.MaximumHeight = PEREVESTI("0", True)
Window10Window10.Props.MaximumWidth = PEREVESTI("0", True)
Window10Window10.Props.MinimumHeight = PEREVESTI("0", True)
Window10Window10.Props.MinimumWidth = PEREVESTI("0", True)
' This Name is the first part of every lookup key such as "Window1.Table1". Renaming it breaks
' each GetObjFromUniqName call in the handlers.
Window10Window10.Props.Name = PEREVESTI("Window1", True)
Window10Window10.Props.Opacity = PEREVESTI("100", True)
Window10Window10.Props.Scroll = PEREVESTI("No", True)
Window10Window10.Props.ShowIcon = PEREVESTI("Yes", True)
Window10Window10.Props.ShowInTaskbar = PEREVESTI("Yes", True)
Window10Window10.Props.ShowInTray = PEREVESTI("No", True)
' StartPosition is "Center screen", while X and Y are set to 0 further down. Both values are
' stored, and this routine does not decide which of them places the window.
Window10Window10.Props.StartPosition = PEREVESTI("Center screen", True)
Window10Window10.Props.TabIndex = PEREVESTI("0", True)
Window10Window10.Props.TabStop = PEREVESTI("Yes", True)
Window10Window10.Props.Tag = PEREVESTI("", True)
Window10Window10.Props.Text = PEREVESTI("Window1", True)
Window10Window10.Props.ToolTip = PEREVESTI("", True)
Window10Window10.Props.TopMost = PEREVESTI("No", True)
Window10Window10.Props.TransparentcyKey = PEREVESTI("Nothing", True)
' StatusTemp is the only Window1 value written as a plain string rather than through PEREVESTI. It
' is set just before the position and size.
Window10Window10.StatusTemp = "Normal"
Window10Window10.Props.X = PEREVESTI("0", True)
Window10Window10.Props.Y = PEREVESTI("0", True)
' Window1 is 363 high by 503 wide. Table1 below is 303 high, and the second button row at Y 336
' ends at 359, four pixels short of 363.
Window10Window10.Props.Height = PEREVESTI("363", True)
Window10Window10.Props.Width = PEREVESTI("503", True)
Window10Window10.Props.Visible = PEREVESTI("Yes", True)
' Height and Width are written again after Visible, with the same 363 and 503. If the two pairs
' ever differ, the later pair is what remains, and the same doubled pair appears in every
' visible-control block.
Window10Window10.Props.Height = PEREVESTI("363", True)
Window10Window10.Props.Width = PEREVESTI("503", True)
#End Region

ProgressForm.ProgressBar1.Value = 47

#Region "Table10"
Window10Table10.Props.AllowUserToAddRows = PEREVESTI("Yes", True)
Window10Table10.Props.AllowUserToDeleteRows = PEREVESTI("Yes", True)
Window10Table10.Props.AllowUserToOrderColumns = PEREVESTI("No", True)
Window10Table10.Props.AllowUserToResizeColumns = PEREVESTI("Yes", True)
Window10Table10.Props.AllowUserToResizeRows = PEREVESTI("Yes", True)
' Table1 is the only control anchored with the four-sided value. The buttons, the label and the
' text box all use "On bottom".
Window10Table10.Props.Anchor = PEREVESTI("Right_letf_top_bottom", True)
Window10Table10.Props.BackColor = PEREVESTI("128; 128; 128;", True)
Window10Table10.Props.BorderStyle = PEREVESTI("Nothing", True)
Window10Table10.Props.CellBorderStyle = PEREVESTI("Default", True)
Window10Table10.Props.ColumnHeadersHeight = PEREVESTI("23", True)
Window10Table10.Props.ColumnHeadersVisible = PEREVESTI("Yes", True)
' Doubled quotes inside a VB string literal stand for one quote mark. PEREVESTI therefore receives
' "Column1", "Column2" with real quote characters around each title.
Window10Table10.Props.Columns = PEREVESTI("""Column1"", ""Column2""", True)
' The lists stay in step with the counts: two column titles and two WidthOfColumns entries for
' ColumnsCount 2, and three HeightOfRows entries for RowsCount 3.
Window10Table10.Props.ColumnsCount = PEREVESTI("2", True)
Window10Table10.Props(True) = PEREVESTI("Nothing", True)
Window10Table10.Props.Cursor = PEREVESTI("Default", True)
' Cell colours use the same "R; G; B;" triplets as the backgrounds: white cells and black text,
' with a 51; 94; 168; selection background and white selected text.
Window10Table10.Props.DefaultCellStyleBackColor = PEREVESTI("255; 255; 255;", True)
Window10Table10.Props.DefaultCellStyleForeColor = PEREVESTI("0; 0; 0;", True)
Window10Table10.Props.DefaultCellStyleSelectionBackColor = PEREVESTI("51; 94; 168;", True)
Window10Table10.Props.DefaultCellStyleSelectionForeColor = PEREVESTI("255; 255; 255;", True)
Window10Table10.Props.Dock = PEREVESTI("Nothing", True)
Window10Table10.Props.EditMode = PEREVESTI("Default", True)
Window10Table10.Props.Enabled = PEREVESTI("Yes", True)
Window10Table10.Props.FontBold = PEREVESTI("No", True)
Window10Table10.Props.FontFamily = PEREVESTI("Microsoft Sans Serif", True)
Window10Table10.Props.FontItalic = PEREVESTI("No", True)
Window10Table10.Props.FontSize = PEREVESTI("8", True)
Window10Table10.Props.FontStrikeout = PEREVESTI("No", True)
Window10Table10.Props.FontUnderline = PEREVESTI("No", True)
Window10Table10.Props.GridColor = PEREVESTI("Systemdark", True)
' Row heights are separated by bare commas with no spaces. This differs from the "; " separators
' of the colour triplets and the ", " between quoted column titles.
Window10Table10.Props.HeightOfRows = PEREVESTI("22,22,22", True)
Window10Table10.Props.Index = PEREVESTI("0", True)
Window10Table10.Props.MaximumHeight = PEREVESTI("0", True)
Window10Table10.Props.MaximumWidth = PEREVESTI("0", True)
Window10Table10.Props.MinimumHeight = PEREVESTI("0", True)
Window10Table10.Props.MinimumWidth = PEREVESTI("0", True)
Window10Table10.Props.MultiSelect = PEREVESTI("Yes", True)
' "Table1" is both the lookup name in the handlers and the Printtable value set by the preview and
' print handlers. Keep all of them equal.
Window10Table10.Props.Name = PEREVESTI("Table1", True)
Window10Table10.Props.ReadOnlyTable = PEREVESTI("No", True)
Window10Table10.Props.RowHeadersVisible = PEREVESTI("No", True)
' The row text uses the same quote doubling. Read with SelectedItemsValue below, row 0 holds the
' cells "Row1" and "Row1", which fits " | " separating a row's cells and ", " separating rows.
Window10Table10.Props.Rows = PEREVESTI("""Row1"" | ""Row1"", ""Row2"" | ""Row2""", True)
Window10Table10.Props.RowsCount = PEREVESTI("3", True)
Window10Table10.Props.ScrollBars = PEREVESTI("Both", True)
' The initial selection is row 0 across columns 0 and 1. SelectedItemsValue repeats that row's two
' cells.
Window10Table10.Props.SelectedColumns = PEREVESTI("0,1", True)
Window10Table10.Props.SelectedItemsValue = PEREVESTI("""Row1"",""Row1""", True)
Window10Table10.Props.SelectedRows = PEREVESTI("0", True)
Window10Table10.Props.SelectionMode = PEREVESTI("Rows", True)
' Every control here gets TabIndex 0 and TabStop Yes, so this routine sets no tab sequence among
' them.
Window10Table10.Props.TabIndex = PEREVESTI("0", True)
Window10Table10.Props.TabStop = PEREVESTI("Yes", True)
Window10Table10.Props.Tag = PEREVESTI("", True)
Window10Table10.Props.ToolTip = PEREVESTI("", True)
' These widths of 100 and 100 are replaced by 30 and 250 in the Created handler.
Window10Table10.Props.WidthOfColumns = PEREVESTI("100,100", True)
Window10Table10.Props.X = PEREVESTI("0", True)
Window10Table10.Props.Y = PEREVESTI("0", True)
' With Y 0 and Height 303, the table ends at 303. That is five pixels above the first row of
' controls at Y 308 and seven above the text box at 310.
Window10Table10.Props.Height = PEREVESTI("303", True)
Window10Table10.Props.Width = PEREVESTI("507", True)
Window10Table10.Props.Visible = PEREVESTI("Yes", True)
Window10Table10.Props.Height = PEREVESTI("303", True)
Window10Table10.Props.Width = PEREVESTI("507", True)
#End Region

ProgressForm.ProgressBar1.Value = 50

#Region "OpenButton0"
Window10OpenButton0.Props.Anchor = PEREVESTI("On bottom", True)
Window10OpenButton0.Props.AutoEllipsis = PEREVESTI("Yes", True)
Window10OpenButton0.Props.BackColor = PEREVESTI("Nothing", True)
Window10OpenButton0.Props.BackgroundImage = PEREVESTI("Nothing", True)
Window10OpenButton0.Props.BackgroundImageLayout = PEREVESTI("Tile", True)
Window10OpenButton0.Props(True) = PEREVESTI("Nothing", True)
Window10OpenButton0.Props.Cursor = PEREVESTI("Default", True)
Window10OpenButton0.Props.Dock = PEREVESTI("Nothing", True)
Window10OpenButton0.Props.Enabled = PEREVESTI("Yes", True)
Window10OpenButton0.Props.FlatStyle = PEREVESTI("Default", True)
Window10OpenButton0.Props.FontBold = PEREVESTI("No", True)
Window10OpenButton0.Props.FontFamily = PEREVESTI("Microsoft Sans Serif", True)
Window10OpenButton0.Props.FontItalic = PEREVESTI("No", True)
Window10OpenButton0.Props.FontSize = PEREVESTI("8", True)
Window10OpenButton0.Props.FontStrikeout = PEREVESTI("No", True)
Window10OpenButton0.Props.FontUnderline = PEREVESTI("No", True)
Window10OpenButton0.Props.ForeColor = PEREVESTI("Black", True)
Window10OpenButton0.Props.Image = PEREVESTI("Nothing", True)
Window10OpenButton0.Props.ImageAlign = PEREVESTI("Center", True)
Window10OpenButton0.Props.Index = PEREVESTI("0", True)
Window10OpenButton0.Props.MaximumHeight = PEREVESTI("0", True)
Window10OpenButton0.Props.MaximumWidth = PEREVESTI("0", True)
Window10OpenButton0.Props.MinimumHeight = PEREVESTI("0", True)
Window10OpenButton0.Props.MinimumWidth = PEREVESTI("0", True)
' Button names are never looked up in this module, because each click handler is bound through
' Handles on the field. Renaming a button's Name therefore leaves its wiring alone, unlike the
' table, text box and dialog names.
Window10OpenButton0.Props.Name = PEREVESTI("OpenButton", True)
Window10OpenButton0.Props.PaddingBottom = PEREVESTI("0", True)
Window10OpenButton0.Props.PaddingLeft = PEREVESTI("0", True)
Window10OpenButton0.Props.PaddingRight = PEREVESTI("0", True)
Window10OpenButton0.Props.PaddingTop = PEREVESTI("0", True)
Window10OpenButton0.Props.TabIndex = PEREVESTI("0", True)
Window10OpenButton0.Props.TabStop = PEREVESTI("Yes", True)
Window10OpenButton0.Props.Tag = PEREVESTI("", True)
' Text is the caption shown and is independent of Name, so "Open" could change without touching
' any lookup.
Window10OpenButton0.Props.Text = PEREVESTI("Open", True)
Window10OpenButton0.Props.TextAlign = PEREVESTI("center", True)
Window10OpenButton0.Props.TextImageRelation = PEREVESTI("Overlay", True)
Window10OpenButton0.Props.ToolTip = PEREVESTI("", True)
' Open spans X 273 to 348 and Save starts at 353, leaving a 5-pixel gap. TextSheetName ends at
' 268, just left of Open.
Window10OpenButton0.Props.X = PEREVESTI("273", True)
' Open and Save share Y 308, the first row. Preview and Print form the second row at Y 336, 28
' pixels lower: the 23-pixel height plus a 5-pixel gap.
Window10OpenButton0.Props.Y = PEREVESTI("308", True)
Window10OpenButton0.Props.Height = PEREVESTI("23", True)
Window10OpenButton0.Props.Width = PEREVESTI("75", True)
Window10OpenButton0.Props.Visible = PEREVESTI("Yes", True)
Window10OpenButton0.Props.Height = PEREVESTI("23", True)
Window10OpenButton0.Props.Width = PEREVESTI("75", True)
#End Region

ProgressForm.ProgressBar1.Value = 53

#Region "SaveButton0"
Window10SaveButton0.Props.Anchor = PEREVESTI("On bottom", True)
Window10SaveButton0.Props.AutoEllipsis = PEREVESTI("Yes", True)
Window10SaveButton0.Props.BackColor = PEREVESTI("Nothing", True)
Window10SaveButton0.Props.BackgroundImage = PEREVESTI("Nothing", True)
Window10SaveButton0.Props.BackgroundImageLayout = PEREVESTI("Tile", True)
Window10SaveButton0.Props(True) = PEREVESTI("Nothing", True)
Window10SaveButton0.Props.Cursor = PEREVESTI("Default", True)
Window10SaveButton0.Props.Dock = PEREVESTI("Nothing", True)
Window10SaveButton0.Props.Enabled = PEREVESTI("Yes", True)
Window10SaveButton0.Props.FlatStyle = PEREVESTI("Default", True)
Window10SaveButton0.Props.FontBold = PEREVESTI("No", True)
Window10SaveButton0.Props.FontFamily = PEREVESTI("Microsoft Sans Serif", True)
Window10SaveButton0.Props.FontItalic = PEREVESTI("No", True)
Window10SaveButton0.Props.FontSize = PEREVESTI("8", True)
Window10SaveButton0.Props.FontStrikeout = PEREVESTI("No", True)
Window10SaveButton0.Props.FontUnderline = PEREVESTI("No", True)
Window10SaveButton0.Props.ForeColor = PEREVESTI("Black", True)
Window10SaveButton0.Props.Image = PEREVESTI("Nothing", True)
Window10SaveButton0.Props.ImageAlign = PEREVESTI("Center", True)
Window10SaveButton0.Props.Index = PEREVESTI("0", True)
Window10SaveButton0.Props.MaximumHeight = PEREVESTI("0", True)
Window10SaveButton0.Props.MaximumWidth = PEREVESTI("0", True)
Window10SaveButton0.Props.MinimumHeight = PEREVESTI("0", True)
Window10SaveButton0.Props.MinimumWidth = PEREVESTI("0", True)
Window10SaveButton0.Props.Name = PEREVESTI("SaveButton", True)
Window10SaveButton0.Props.PaddingBottom = PEREVESTI("0", True)
Window10SaveButton0.Props.PaddingLeft = PEREVESTI("0", True)
Window10SaveButton0.Props.PaddingRight = PEREVESTI("0", True)
Window10SaveButton0.Props.PaddingTop = PEREVESTI("0", True)
Window10SaveButton0.Props.TabIndex = PEREVESTI("0", True)
Window10SaveButton0.Props.TabStop = PEREVESTI("Yes", True)
Window10SaveButton0.Props.Tag = PEREVESTI("", True)
Window10SaveButton0.Props.Text = PEREVESTI("Save", True)
Window10SaveButton0.Props.TextAlign = PEREVESTI("center", True)
Window10SaveButton0.Props.TextImageRelation = PEREVESTI("Overlay", True)
Window10SaveButton0.Props.ToolTip = PEREVESTI("", True)
' Save spans X 353 to 428, the right end of the first row.
Window10SaveButton0.Props.X = PEREVESTI("353", True)
Window10SaveButton0.Props.Y = PEREVESTI("308", True)
Window10SaveButton0.Props.Height = PEREVESTI("23", True)
Window10SaveButton0.Props.Width = PEREVESTI("75", True)
Window10SaveButton0.Props.Visible = PEREVESTI("Yes", True)
Window10SaveButton0.Props.Height = PEREVESTI("23", True)
Window10SaveButton0.Props.Width = PEREVESTI("75", True)
#End Region

ProgressForm.ProgressBar1.Value = 55

#Region "PreviewButton0"
Window10PreviewButton0.Props.Anchor = PEREVESTI("On bottom", True)
Window10PreviewButton0.Props.AutoEllipsis = PEREVESTI("Yes", True)
Window10PreviewButton0.Props.BackColor = PEREVESTI("Nothing", True)
Window10PreviewButton0.Props.BackgroundImage = PEREVESTI("Nothing", True)
Window10PreviewButton0.Props.BackgroundImageLayout = PEREVESTI("Tile", True)
Window10PreviewButton0.Props(True) = PEREVESTI("Nothing", True)
Window10PreviewButton0.Props.Cursor = PEREVESTI("Default", True)
Window10PreviewButton0.Props.Dock = PEREVESTI("Nothing", True)
Window10PreviewButton0.Props.Enabled = PEREVESTI("Yes", True)
Window10PreviewButton0.Props.FlatStyle = PEREVESTI("Default", True)
Window10PreviewButton0.Props.FontBold = PEREVESTI("No", True)
Window10PreviewButton0.Props.FontFamily = PEREVESTI("Microsoft Sans Serif", True)
Window10PreviewButton0.Props.FontItalic = PEREVESTI("No", True)
Window10PreviewButton0.Props.FontSize = PEREVESTI("8", True)
Window10PreviewButton0.Props.FontStrikeout = PEREVESTI("No", True)
Window10PreviewButton0.Props.FontUnderline = PEREVESTI("No", True)
Window10PreviewButton0.Props.ForeColor = PEREVESTI("Black", True)
Window10PreviewButton0.Props.Image = PEREVESTI("Nothing", True)
Window10PreviewButton0.Props.ImageAlign = PEREVESTI("Center", True)
Window10PreviewButton0.Props.Index = PEREVESTI("0", True)
Window10PreviewButton0.Props.MaximumHeight = PEREVESTI("0", True)
Window10PreviewButton0.Props.MaximumWidth = PEREVESTI("0", True)
Window10PreviewButton0.Props.MinimumHeight = PEREVESTI("0", True)
Window10PreviewButton0.Props.MinimumWidth = PEREVESTI("0", True)
Window10PreviewButton0.Props.Name = PEREVESTI("PreviewButton", True)
Window10PreviewButton0.Props.PaddingBottom = PEREVESTI("0", True)
Window10PreviewButton0.Props.PaddingLeft = PEREVESTI("0", True)
Window10PreviewButton0.Props.PaddingRight = PEREVESTI("0", True)
Window10PreviewButton0.Props.PaddingTop = PEREVESTI("0", True)
Window10PreviewButton0.Props.TabIndex = PEREVESTI("0", True)
Window10PreviewButton0.Props.TabStop = PEREVESTI("Yes", True)
Window10PreviewButton0.Props.Tag = PEREVESTI("", True)
Window10PreviewButton0.Props.Text = PEREVESTI("Preview", True)
Window10PreviewButton0.Props.TextAlign = PEREVESTI("center", True)
Window10PreviewButton0.Props.TextImageRelation = PEREVESTI("Overlay", True)
Window10PreviewButton0.Props.ToolTip = PEREVESTI("", True)
' Preview spans X 140 to 305 and Print starts at 308. This second row sits at Y 336, below the row
' at Y 308.
Window10PreviewButton0.Props.X = PEREVESTI("140", True)
Window10PreviewButton0.Props.Y = PEREVESTI("336", True)
Window10PreviewButton0.Props.Height = PEREVESTI("23", True)
' Preview is 165 wide, against 75 for the other three buttons. Together with Print, the second row
' spans X 140 to 383.
Window10PreviewButton0.Props.Width = PEREVESTI("165", True)
Window10PreviewButton0.Props.Visible = PEREVESTI("Yes", True)
Window10PreviewButton0.Props.Height = PEREVESTI("23", True)
Window10PreviewButton0.Props.Width = PEREVESTI("165", True)
#End Region

ProgressForm.ProgressBar1.Value = 57

#Region "PrintButton0"
Window10PrintButton0.Props.Anchor = PEREVESTI("On bottom", True)
Window10PrintButton0.Props.AutoEllipsis = PEREVESTI("Yes", True)
Window10PrintButton0.Props.BackColor = PEREVESTI("Nothing", True)
Window10PrintButton0.Props.BackgroundImage = PEREVESTI("Nothing", True)
Window10PrintButton0.Props.BackgroundImageLayout = PEREVESTI("Tile", True)
Window10PrintButton0.Props(True) = PEREVESTI("Nothing", True)
Window10PrintButton0.Props.Cursor = PEREVESTI("Default", True)
Window10PrintButton0.Props.Dock = PEREVESTI("Nothing", True)
Window10PrintButton0.Props.Enabled = PEREVESTI("Yes", True)
Window10PrintButton0.Props.FlatStyle = PEREVESTI("Default", True)
Window10PrintButton0.Props.FontBold = PEREVESTI("No", True)
Window10PrintButton0.Props.FontFamily = PEREVESTI("Microsoft Sans Serif", True)
Window10PrintButton0.Props.FontItalic = PEREVESTI("No", True)
Window10PrintButton0.Props.FontSize = PEREVESTI("8", True)
Window10PrintButton0.Props.FontStrikeout = PEREVESTI("No", True)
Window10PrintButton0.Props.FontUnderline = PEREVESTI("No", True)
Window10PrintButton0.Props.ForeColor = PEREVESTI("Black", True)
Window10PrintButton0.Props.Image = PEREVESTI("Nothing", True)
Window10PrintButton0.Props.ImageAlign = PEREVESTI("Center", True)
Window10PrintButton0.Props.Index = PEREVESTI("0", True)
Window10PrintButton0.Props.MaximumHeight = PEREVESTI("0", True)
Window10PrintButton0.Props.MaximumWidth = PEREVESTI("0", True)
Window10PrintButton0.Props.MinimumHeight = PEREVESTI("0", True)
Window10PrintButton0.Props.MinimumWidth = PEREVESTI("0", True)
Window10PrintButton0.Props.Name = PEREVESTI("PrintButton", True)
Window10PrintButton0.Props.PaddingBottom = PEREVESTI("0", True)
Window10PrintButton0.Props.PaddingLeft = PEREVESTI("0", True)
Window10PrintButton0.Props.PaddingRight = PEREVESTI("0", True)
Window10PrintButton0.Props.PaddingTop = PEREVESTI("0", True)
Window10PrintButton0.Props.TabIndex = PEREVESTI("0", True)
Window10PrintButton0.Props.TabStop = PEREVESTI("Yes", True)
Window10PrintButton0.Props.Tag = PEREVESTI("", True)
Window10PrintButton0.Props.Text = PEREVESTI("Print", True)
Window10PrintButton0.Props.TextAlign = PEREVESTI("center", True)
Window10PrintButton0.Props.TextImageRelation = PEREVESTI("Overlay", True)
Window10PrintButton0.Props.ToolTip = PEREVESTI("", True)
' Print spans X 308 to 383, leaving a 3-pixel gap after Preview.
Window10PrintButton0.Props.X = PEREVESTI("308", True)
Window10PrintButton0.Props.Y = PEREVESTI("336", True)
Window10PrintButton0.Props.Height = PEREVESTI("23", True)
Window10PrintButton0.Props.Width = PEREVESTI("75", True)
Window10PrintButton0.Props.Visible = PEREVESTI("Yes", True)
Window10PrintButton0.Props.Height = PEREVESTI("23", True)
Window10PrintButton0.Props.Width = PEREVESTI("75", True)
#End Region

ProgressForm.ProgressBar1.Value = 60

#Region "Print_dialog10"
' None of the three dialogs is given Height, Width or Visible. Each gets only its own settings
' plus an X, Y pair.
Window10Print_dialog10.Props.Copies = PEREVESTI("1", True)
' DialogColor uses the same triplet form. Its 0; 0; 0; is the same value given to Table1's cell
' text colour.
Window10Print_dialog10.Props.DialogColor = PEREVESTI("0; 0; 0;", True)
Window10Print_dialog10.Props.FontBold = PEREVESTI("No", True)
Window10Print_dialog10.Props.FontFamily = PEREVESTI("Microsoft Sans Serif", True)
Window10Print_dialog10.Props.FontItalic = PEREVESTI("No", True)
Window10Print_dialog10.Props.FontSize = PEREVESTI("8", True)
Window10Print_dialog10.Props.FontStrikeout = PEREVESTI("No", True)
Window10Print_dialog10.Props.FontUnderline = PEREVESTI("No", True)
' By default the page range is 1 to 999, with one copy.
Window10Print_dialog10.Props.FromPage = PEREVESTI("1", True)
Window10Print_dialog10.Props.Index = PEREVESTI("0", True)
' The Name values of the three dialogs are the exact keys the button handlers look up, e.g.
' "Window1.Print dialog1".
Window10Print_dialog10.Props.Name = PEREVESTI("Print dialog1", True)
Window10Print_dialog10.Props.PaddingBottom = PEREVESTI("10", True)
' Left padding is 30, against 10 on the other three sides.
Window10Print_dialog10.Props.PaddingLeft = PEREVESTI("30", True)
Window10Print_dialog10.Props.PaddingRight = PEREVESTI("10", True)
Window10Print_dialog10.Props.PaddingTop = PEREVESTI("10", True)
' PrintTable and PrintText start empty. The preview and print handlers fill them on every click.
Window10Print_dialog10.Props.PrintDocument = PEREVESTI("", True)
Window10Print_dialog10.Props.PrintObject = PEREVESTI("", True)
Window10Print_dialog10.Props.PrintPicture = PEREVESTI("Nothing", True)
Window10Print_dialog10.Props.PrintTable = PEREVESTI("", True)
Window10Print_dialog10.Props.PrintText = PEREVESTI("", True)
Window10Print_dialog10.Props.TableOnCenter = PEREVESTI("Yes", True)
Window10Print_dialog10.Props.Tag = PEREVESTI("", True)
Window10Print_dialog10.Props.ToPage = PEREVESTI("999", True)
' The three dialogs sit at Y 8, with X at 8, 32 and 56, 24 pixels apart. These coordinates are
' stored like any control's, although the dialogs are not in Window1's Controls.
Window10Print_dialog10.Props.X = PEREVESTI("8", True)
Window10Print_dialog10.Props.Y = PEREVESTI("8", True)
#End Region

ProgressForm.ProgressBar1.Value = 63

#Region "Open_dialog10"
' The open dialog requires an existing file. The save dialog below does not, so a new file name is
' accepted there.
Window10Open_dialog10.Props.CheckFileExists = PEREVESTI("Yes", True)
Window10Open_dialog10.Props.CheckPathExists = PEREVESTI("Yes", True)
Window10Open_dialog10.Props.DefaultExt = PEREVESTI("", True)
' The open dialog starts with a preset file name, while the save dialog's FileName starts empty.
Window10Open_dialog10.Props.FileName = PEREVESTI("Таблица", True)
' The filter text is label|pattern pairs with the xlsx pair first. The open handler sends every
' other extension, .txt or anything else, to Opentable.
Window10Open_dialog10.Props.Filter = PEREVESTI("Excel|*.xlsx|Таблицы|*.txt|Все файлы|*.*", True)
' FilterIndex is 1 in both file dialogs. Here it goes with the xlsx pair at the head of the
' filter; in the save dialog, with the text-table pair that heads that filter.
Window10Open_dialog10.Props.FilterIndex = PEREVESTI("1", True)
Window10Open_dialog10.Props.Index = PEREVESTI("0", True)
Window10Open_dialog10.Props.InitialDirectory = PEREVESTI("", True)
' MultiSelectFiles No matches the open handler, which reads a single Filename after the dialog
' closes.
Window10Open_dialog10.Props.MultiSelectFiles = PEREVESTI("No", True)
' The key "Window1.Open dialog1" in the open handler is this Name joined to the form name with a
' dot. The space inside it is part of the key.
Window10Open_dialog10.Props.Name = PEREVESTI("Open dialog1", True)
Window10Open_dialog10.Props.Tag = PEREVESTI("", True)
Window10Open_dialog10.Props.Title = PEREVESTI("", True)
Window10Open_dialog10.Props.X = PEREVESTI("32", True)
Window10Open_dialog10.Props.Y = PEREVESTI("8", True)
#End Region

ProgressForm.ProgressBar1.Value = 65

#Region "Label10"
Window10Label10.Props.Anchor = PEREVESTI("On bottom", True)
Window10Label10.Props.AutoEllipsis = PEREVESTI("Yes", True)
Window10Label10.Props.BackColor = PEREVESTI("235; 233; 237;", True)
Window10Label10.Props.BackgroundImage = PEREVESTI("Nothing", True)
Window10Label10.Props.BackgroundImageLayout = PEREVESTI("Tile", True)
Window10Label10.Props.BorderStyle = PEREVESTI("Nothing", True)
Window10Label10.Props(True) = PEREVESTI("Nothing", True)
Window10Label10.Props.Cursor = PEREVESTI("Default", True)
Window10Label10.Props.Dock = PEREVESTI("Nothing", True)
Window10Label10.Props.Enabled = PEREVESTI("Yes", True)
Window10Label10.Props.FontBold = PEREVESTI("No", True)
Window10Label10.Props.FontFamily = PEREVESTI("Microsoft Sans Serif", True)
Window10Label10.Props.FontItalic = PEREVESTI("No", True)
Window10Label10.Props.FontSize = PEREVESTI("8", True)
Window10Label10.Props.FontStrikeout = PEREVESTI("No", True)
Window10Label10.Props.FontUnderline = PEREVESTI("No", True)
Window10Label10.Props.ForeColor = PEREVESTI("Black", True)
Window10Label10.Props.Image = PEREVESTI("Nothing", True)
Window10Label10.Props.ImageAlign = PEREVESTI("Center", True)
Window10Label10.Props.Index = PEREVESTI("0", True)
Window10Label10.Props.MaximumHeight = PEREVESTI("0", True)
Window10Label10.Props.MaximumWidth = PEREVESTI("0", True)
Window10Label10.Props.MinimumHeight = PEREVESTI("0", True)
Window10Label10.Props.MinimumWidth = PEREVESTI("0", True)
Window10Label10.Props.Name = PEREVESTI("Label1", True)
Window10Label10.Props.PaddingBottom = PEREVESTI("0", True)
Window10Label10.Props.PaddingLeft = PEREVESTI("0", True)
Window10Label10.Props.PaddingRight = PEREVESTI("0", True)
Window10Label10.Props.PaddingTop = PEREVESTI("0", True)
Window10Label10.Props.TabIndex = PEREVESTI("0", True)
Window10Label10.Props.TabStop = PEREVESTI("Yes", True)
Window10Label10.Props.Tag = PEREVESTI("", True)
' The label's caption is plain text shown beside the sheet-name box, and no handler in this module
' reads it.
Window10Label10.Props.Text = PEREVESTI("Excel's sheet name", True)
Window10Label10.Props.TextAlign = PEREVESTI("on left", True)
Window10Label10.Props.ToolTip = PEREVESTI("", True)
Window10Label10.Props.X = PEREVESTI("72", True)
Window10Label10.Props.Y = PEREVESTI("312", True)
Window10Label10.Props.Height = PEREVESTI("15", True)
Window10Label10.Props.Width = PEREVESTI("107", True)
Window10Label10.Props.Visible = PEREVESTI("Yes", True)
Window10Label10.Props.Height = PEREVESTI("15", True)
Window10Label10.Props.Width = PEREVESTI("107", True)
#End Region

ProgressForm.ProgressBar1.Value = 67

#Region "TextSheetName0"
Window10TextSheetName0.Props.AllowInput = PEREVESTI("All", True)
Window10TextSheetName0.Props.Anchor = PEREVESTI("On bottom", True)
Window10TextSheetName0.Props.BackColor = PEREVESTI("White", True)
Window10TextSheetName0.Props.BorderStyle = PEREVESTI("3D", True)
Window10TextSheetName0.Props(True) = PEREVESTI("Nothing", True)
Window10TextSheetName0.Props.Dock = PEREVESTI("Nothing", True)
Window10TextSheetName0.Props.Enabled = PEREVESTI("Yes", True)
Window10TextSheetName0.Props.FontBold = PEREVESTI("No", True)
Window10TextSheetName0.Props.FontFamily = PEREVESTI("Microsoft Sans Serif", True)
Window10TextSheetName0.Props.FontItalic = PEREVESTI("No", True)
Window10TextSheetName0.Props.FontSize = PEREVESTI("8", True)
Window10TextSheetName0.Props.FontStrikeout = PEREVESTI("No", True)
Window10TextSheetName0.Props.FontUnderline = PEREVESTI("No", True)
Window10TextSheetName0.Props.ForeColor = PEREVESTI("Black", True)
Window10TextSheetName0.Props.HideSelection = PEREVESTI("No", True)
Window10TextSheetName0.Props.Index = PEREVESTI("0", True)
Window10TextSheetName0.Props.MaximumHeight = PEREVESTI("0", True)
Window10TextSheetName0.Props.MaximumLength = PEREVESTI("32767", True)
Window10TextSheetName0.Props.MaximumWidth = PEREVESTI("0", True)
Window10TextSheetName0.Props.MinimumHeight = PEREVESTI("0", True)
Window10TextSheetName0.Props.MinimumWidth = PEREVESTI("0", True)
Window10TextSheetName0.Props.MultiLine = PEREVESTI("No", True)
' "TextSheetName" is the key the open handler uses to read the sheet name.
Window10TextSheetName0.Props.Name = PEREVESTI("TextSheetName", True)
Window10TextSheetName0.Props.PasswordChar = PEREVESTI("", True)
Window10TextSheetName0.Props.ReadOnly = PEREVESTI("No", True)
Window10TextSheetName0.Props.ScrollBars = PEREVESTI("No", True)
Window10TextSheetName0.Props.SelectedText = PEREVESTI("", True)
Window10TextSheetName0.Props.SelectionLength = PEREVESTI("0", True)
Window10TextSheetName0.Props.SelectionStart = PEREVESTI("1", True)
Window10TextSheetName0.Props.TabIndex = PEREVESTI("0", True)
Window10TextSheetName0.Props.TabStop = PEREVESTI("Yes", True)
Window10TextSheetName0.Props.Tag = PEREVESTI("", True)
' This default is the startup sheet name without its "$". The open handler appends "$", turning
' "Food list" into "Food list$".
Window10TextSheetName0.Props.Text = PEREVESTI("Food list", True)
Window10TextSheetName0.Props.TextPosition = PEREVESTI("On left", True)
Window10TextSheetName0.Props.ToolTip = PEREVESTI("", True)
Window10TextSheetName0.Props.WordWrap = PEREVESTI("Yes", True)
' The box runs from Y 310 to 330 and the label from 312 to 327. Both fall inside the 308 to 331
' band of the first button row.
Window10TextSheetName0.Props.X = PEREVESTI("173", True)
Window10TextSheetName0.Props.Y = PEREVESTI("310", True)
Window10TextSheetName0.Props.Height = PEREVESTI("20", True)
Window10TextSheetName0.Props.Width = PEREVESTI("95", True)
Window10TextSheetName0.Props.Visible = PEREVESTI("Yes", True)
Window10TextSheetName0.Props.Height = PEREVESTI("20", True)
Window10TextSheetName0.Props.Width = PEREVESTI("95", True)
#End Region

ProgressForm.ProgressBar1.Value = 70

#Region "Save_dialog10"
' CheckPathExists stays Yes on both file dialogs, so only the file-existence check differs between
' them.
Window10Save_dialog10.Props.CheckFileExists = PEREVESTI("No", True)
Window10Save_dialog10.Props.CheckPathExists = PEREVESTI("Yes", True)
Window10Save_dialog10.Props.DefaultExt = PEREVESTI("", True)
Window10Save_dialog10.Props.FileName = PEREVESTI("", True)
' Only text tables are offered because the save handler always writes through Savetable.
Window10Save_dialog10.Props.Filter = PEREVESTI("Таблицы|*.txt|Все файлы|*.*", True)
Window10Save_dialog10.Props.FilterIndex = PEREVESTI("1", True)
Window10Save_dialog10.Props.Index = PEREVESTI("0", True)
Window10Save_dialog10.Props.InitialDirectory = PEREVESTI("", True)
' The save handler looks up "Window1.Save dialog1", which is built from this Name.
Window10Save_dialog10.Props.Name = PEREVESTI("Save dialog1", True)
Window10Save_dialog10.Props.Tag = PEREVESTI("", True)
Window10Save_dialog10.Props.Title = PEREVESTI("", True)
Window10Save_dialog10.Props.X = PEREVESTI("56", True)
Window10Save_dialog10.Props.Y = PEREVESTI("8", True)
#End Region

ProgressForm.ProgressBar1.Value = 73

#Region "_Useful_objects0"
' These names are plain strings, not passed through PEREVESTI. "_Useful objects" joined with a
' child's name forms keys such as "_Useful objects._Files and paths".
_Useful_objects0_Useful_objects0.Props.Name = "_Useful objects"
#End Region

ProgressForm.ProgressBar1.Value = 75

#Region "_Screen0"
' Like every helper name below, _Screen is assigned as a plain string, and no handler in this
' module looks it up.
_Useful_objects0_Screen0.Props.Name = "_Screen"
#End Region

ProgressForm.ProgressBar1.Value = 77

#Region "_Files and paths0"
' This is the child half of "_Useful objects._Files and paths", the only helper key the handlers
' here use. The open handler calls Getextension through it.
_Useful_objects0_Files_and_paths0.Props.Name = "_Files and paths"
#End Region

ProgressForm.ProgressBar1.Value = 80

#Region "_Interrupts0"
_Useful_objects0_Interrupts0.Props.Name = "_Interrupts"
#End Region

ProgressForm.ProgressBar1.Value = 83

#Region "_System0"
' Each helper's Name equals the text it was constructed with, so the spelling must be kept the
' same in both places.
_Useful_objects0_System0.Props.Name = "_System"
#End Region

ProgressForm.ProgressBar1.Value = 85

#Region "_Registry0"
_Useful_objects0_Registry0.Props.Name = "_Registry"
#End Region

ProgressForm.ProgressBar1.Value = 87

#Region "_Call event0"
_Useful_objects0_Call_event0.Props.Name = "_Call event"
#End Region

ProgressForm.ProgressBar1.Value = 90

#Region "_Text0"
_Useful_objects0_Text0.Props.Name = "_Text"
#End Region

ProgressForm.ProgressBar1.Value = 93

#Region "_Show messange0"
_Useful_objects0_Show_messange0.Props.Name = "_Show messange"
#End Region

ProgressForm.ProgressBar1.Value = 95

#Region "_Date0"
_Useful_objects0_Date0.Props.Name = "_Date"
#End Region

' 97 is the bar's last value. The Load, GetAllObjects and Created steps that follow do not move it
' again before the form is hidden.
ProgressForm.ProgressBar1.Value = 97

#Region "_Advanced tools0"
_Useful_objects0_Advanced_tools0.Props.Name = "_Advanced tools"
#End Region

' Only the Window1 objects are loaded here. The _Useful objects form and its children get no Load
' call.
Window10Window10.Load()
' The controls load in the order they were built, all after the form itself.
Window10Table10.Load()
Window10OpenButton0.Load()
Window10SaveButton0.Load()
Window10PreviewButton0.Load()
Window10PrintButton0.Load()
Window10Print_dialog10.Load()
Window10Open_dialog10.Load()
Window10Label10.Load()
Window10TextSheetName0.Load()
Window10Save_dialog10.Load()
' Runs while isINITIALIZATED is still True, so any event it triggers is dropped by the handlers'
' check.
RunProj.GetAllObjects()
' From here on the handlers run. The Created events raised below need this to be False.
RunProj.isINITIALIZATED = False
' Children raise Created in block order. No handler in this module handles a child's Created
' event, so these ten calls run none of the code shown here.
Window10Table10.RaiseCreate()
Window10OpenButton0.RaiseCreate()
Window10SaveButton0.RaiseCreate()
Window10PreviewButton0.RaiseCreate()
Window10PrintButton0.RaiseCreate()
Window10Print_dialog10.RaiseCreate()
Window10Open_dialog10.RaiseCreate()
Window10Label10.RaiseCreate()
Window10TextSheetName0.RaiseCreate()
Window10Save_dialog10.RaiseCreate()
' Window1 raises Created last, after all its controls, and its handler is what fills Table1.
Window10Window10.RaiseCreate()
' Hiding comes after Window1's RaiseCreate, so the progress form stays up while that call runs. If
' the event is raised synchronously, that includes the startup workbook load in its handler.
ProgressForm.Hide()
End Sub

#Region "Window1"
''' <summary>
''' Runs once at startup, from the final RaiseCreate in Initial. It fills Table1 from a fixed
''' workbook and sheet, then narrows the first column and widens the second. The file name carries
''' no folder, and neither pPath nor iPath is joined to it here.
''' </summary>
Public Sub Window10Window10_Created(sender As Object, e As EventArgs) Handles Window10Window10.Created
' Returns while Initial is still assigning properties, so this body runs only from the RaiseCreate
' call at the end of Initial.
If RunProj.isINITIALIZATED
Exit Sub
End If
' pSobyt is opened here, and Zavershit closes it at the end of the handler.
Dim pSobyt As New PropertysSobyt(Window10Window10.MyObj, e, Nothing, "Created")
' Loads the default workbook at startup. The sheet "Food list$" keeps its trailing "$", the same
' form the open handler builds from the text box.
RunProj.GetObjFromUniqName("Window1.Table1").Props.OpenExcel("Data base.xlsx", "Food list$")
' Replaces the design widths of 100 and 100 with 30 and 250, 280 pixels in total.
RunProj.GetObjFromUniqName("Window1.Table1").Props.Columnswidth(0) = 30
' Index 1 is the second column, which exists at design time since ColumnsCount is 2. The workbook
' load above may change the columns, and this write needs at least two of them to remain.
RunProj.GetObjFromUniqName("Window1.Table1").Props.Columnswidth(1) = 250
pSobyt.Zavershit()
End Sub

#Region "Table10"
#End Region

#Region "OpenButton0"
''' <summary>
''' Runs on each Open click. It shows the open dialog and stops on cancel. Otherwise it loads the
''' chosen file into Table1, as a workbook sheet or as a text table depending on the file's
''' extension.
''' </summary>
Public Sub Window10OpenButton0_Click(sender As Object, e As EventArgs) Handles Window10OpenButton0.Click
If RunProj.isINITIALIZATED
Exit Sub
End If
Dim pSobyt As New PropertysSobyt(Window10OpenButton0.MyObj, e, Nothing, "Click")
' Showdialog must run first, because Wascancel and Filename are read from the same dialog object
' right after it returns.
RunProj.GetObjFromUniqName("Window1.Open dialog1").Props.Showdialog()
' A cancelled dialog leaves the handler before any file is read.
If returnBoolean(RunProj.GetObjFromUniqName("Window1.Open dialog1").Props.Wascancel) Then
' Each path through the handler calls Zavershit once, here on cancel and at the end otherwise, so
' pSobyt is closed whichever branch runs.
pSobyt.Zavershit()
Exit Sub
End If
' Both sides go through UCase, so ".XLSX" also opens as a workbook. Every other extension is read
' with Opentable.
If returnBoolean(UCase(RunProj.GetObjFromUniqName("_Useful objects._Files and paths").Props.Getextension(RunProj.GetObjFromUniqName("Window1.Open dialog1").Props.Filename)) = UCase(".xlsx")) Then
' The sheet name is the box text plus "$": "Food list" gives "Food list$", and an empty box gives
' just "$".
RunProj.GetObjFromUniqName("Window1.Table1").Props.OpenExcel(RunProj.GetObjFromUniqName("Window1.Open dialog1").Props.Filename, (RunProj.GetObjFromUniqName("Window1.TextSheetName").Props.Text & "$"))

Else
' Reached for every name whose uppercased extension is not exactly ".XLSX". Because the compared
' literal carries a leading dot, an extension returned without one would also land here.
RunProj.GetObjFromUniqName("Window1.Table1").Props.Opentable(RunProj.GetObjFromUniqName("Window1.Open dialog1").Props.Filename)

End If

pSobyt.Zavershit()

End Sub
#End Region
#Region "SaveButton0"
''' <summary>
''' Follows the same show-then-check pattern as the open handler, but with one destination: whatever
''' filter is chosen, the table is written through Savetable.
''' </summary>
Public Sub Window10SaveButton0_Click(sender As Object, e As EventArgs) Handles Window10SaveButton0.Click
If RunProj.isINITIALIZATED
Exit Sub
End If
Dim pSobyt As New PropertysSobyt(Window10SaveButton0.MyObj, e, Nothing, "Click")
RunProj.GetObjFromUniqName("Window1.Save dialog1").Props.Showdialog()
' A cancelled save writes nothing and leaves the table as it was.
If returnBoolean(RunProj.GetObjFromUniqName("Window1.Save dialog1").Props.Wascancel) Then
pSobyt.Zavershit()
Exit Sub
End If
' The file is written under whatever name the user chose. No extension is added or checked here.
RunProj.GetObjFromUniqName("Window1.Table1").Props.Savetable(RunProj.GetObjFromUniqName("Window1.Save dialog1").Props.Filename)
pSobyt.Zavershit()

End Sub
#End Region
#Region "PreviewButton0"
''' <summary>
''' Sets the print dialog's table and heading, then opens the preview. Printtable receives the name
''' "Table1", not the table itself.
''' </summary>
Public Sub Window10PreviewButton0_Click(sender As Object, e As EventArgs) Handles Window10PreviewButton0.Click
If RunProj.isINITIALIZATED
Exit Sub
End If
Dim pSobyt As New PropertysSobyt(Window10PreviewButton0.MyObj, e, Nothing, "Click")
' Preview and print share one dialog object, so each handler sets the table and heading itself
' rather than relying on the other having run.
RunProj.GetObjFromUniqName("Window1.Print dialog1").Props.Printtable = "Table1"
' The heading is a fixed literal and does not change with the loaded file or sheet.
RunProj.GetObjFromUniqName("Window1.Print dialog1").Props.Printtext = "Printout of FoodTable"
' Called only after both values are written, so the preview never sees the empty design values.
RunProj.GetObjFromUniqName("Window1.Print dialog1").Props.ShowPrevDialog()
pSobyt.Zavershit()
End Sub
#End Region
#Region "PrintButton0"
''' <summary>
''' Mirrors the preview handler except for the final call, ShowPrinDialog, which opens the print
''' dialog instead of a preview.
''' </summary>
Public Sub Window10PrintButton0_Click(sender As Object, e As EventArgs) Handles Window10PrintButton0.Click
If RunProj.isINITIALIZATED
Exit Sub
End If
Dim pSobyt As New PropertysSobyt(Window10PrintButton0.MyObj, e, Nothing, "Click")
' Same settings as the preview handler, so printing does not depend on a preview having run first.
RunProj.GetObjFromUniqName("Window1.Print dialog1").Props.Printtable = "Table1"
RunProj.GetObjFromUniqName("Window1.Print dialog1").Props.Printtext = "Printout of FoodTable"
RunProj.GetObjFromUniqName("Window1.Print dialog1").Props.ShowPrinDialog()
pSobyt.Zavershit()
End Sub
#End Region
#Region "Print_dialog10"
#End Region
#Region "Open_dialog10"
#End Region
#Region "Label10"
#End Region
#Region "TextSheetName0"
#End Region
#Region "Save_dialog10"
#End Region
#End Region
End Module
