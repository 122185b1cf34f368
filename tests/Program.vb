<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as it runs itself, Start.Main on a thread of its own, once for the whole test
''' run, and hands work to that thread. Click clicks a button and answers each modal window it opens.
''' </summary>
Public Module Program
    Private ReadOnly ui As New Lazy(Of Thread)(AddressOf Launch)

    Private Function Launch() As Thread
        Dim thread As New Thread(AddressOf Start.Main)
        thread.Start()
        Assert.True(SpinWait.SpinUntil(Function() RunProj.f IsNot Nothing AndAlso Not RunProj.isINITIALIZATED, 60000))
        Return thread
    End Function

    ''' <summary>The control of the object with that unique name, once the program has started.</summary>
    Public Function Find(name As String) As Object
        Dim started = ui.Value
        Return RunProj.GetObjFromUniqName(name)
    End Function

    ''' <summary>Runs work on the program's thread and returns its result.</summary>
    Public Function OnUi(Of T)(work As Func(Of T)) As T
        Return Find("Window1.Window1").Invoke(work)
    End Function

    ''' <summary>Runs work on the program's thread.</summary>
    Public Sub OnUi(work As Action)
        Find("Window1.Window1").Invoke(work)
    End Sub

    ''' <summary>Clicks the button with that unique name; each modal window the click opens goes, in turn, to the next answer.</summary>
    Public Sub Click(button As String, ParamArray answers As Action(Of Form)())
        OnUi(Function()
                 Dim left As New Queue(Of Action(Of Form))(answers)
                 Dim seen As New HashSet(Of Form)
                 Using timer As New Windows.Forms.Timer With {.Interval = 300}
                     AddHandler timer.Tick, Sub()
                                                For Each form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f)).ToList()
                                                    seen.Add(form)
                                                    If left.Count > 0 Then left.Dequeue()(form)
                                                Next
                                            End Sub
                     timer.Start()
                     Find(button).PerformClick()
                 End Using
                 Return True
             End Function)
    End Sub

    ''' <summary>Answers a file dialog with that file.</summary>
    Public Function Choose(file As String) As Action(Of Form)
        Return Sub(form)
                   form.Controls.OfType(Of ComboBox).First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   Accept(form)
               End Sub
    End Function

    Public Sub Accept(form As Form)
        form.AcceptButton.PerformClick()
    End Sub

    Public Sub Cancel(form As Form)
        form.CancelButton.PerformClick()
    End Sub

    ''' <summary>Table1's headers and cells, a line a row, cells split by "|".</summary>
    Public Function Shown() As String
        Return OnUi(Function()
                        Dim table As DataGridView = Find("Window1.Table1")
                        Return String.Join("|", table.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText)) & vbLf &
                            String.Join(vbLf, table.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))))
                    End Function)
    End Function

    ''' <summary>Shows the food table again as the start does, through Window1's Created handler. Each test that changes Table1 ends with it.</summary>
    Public Sub ShowFoodTable()
        OnUi(Sub() Find("Window1.Window1").RaiseCreate())
    End Sub
End Module
