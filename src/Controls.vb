' The run controls: each holds its design values in Props, its object in MyObj, hands the values to
' itself in Load and raises Created from RaiseCreate once the project is built.

Public Class runF
    Inherits Form
    Public ReadOnly Props As New FormProps
    Public MyObj As Forms
    ''' <summary>The window state as built, kept as given.</summary>
    Public StatusTemp As String
    Public Shadows Event Created As EventHandler
    Private askingToClose As Boolean

    ''' <summary>
    ''' Raises FormClosing once at a time. A close handler calls Application.Exit, which asks every open
    ''' form, this one too, whether it may close: the .NET Framework ignores an Exit made while
    ''' exiting, Mono asks again, and this form answers from the close already under way.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        If askingToClose Then Return
        askingToClose = True
        Try
            MyBase.OnFormClosing(e)
        Finally
            askingToClose = False
        End Try
    End Sub

    Public Shadows Sub Load()
        Props.Apply(Me)
    End Sub

    Public Sub RaiseCreate()
        RaiseEvent Created(Me, EventArgs.Empty)
    End Sub
End Class

Public Class runTl
    Inherits DataGridView
    Public ReadOnly Props As New TableProps(Me)
    Public MyObj As Table
    Public Shadows Event Created As EventHandler

    Public Sub Load()
        Props.Apply(Me)
    End Sub

    Public Sub RaiseCreate()
        RaiseEvent Created(Me, EventArgs.Empty)
    End Sub
End Class

Public Class runB
    Inherits System.Windows.Forms.Button
    Public ReadOnly Props As New ButtonProps
    Public MyObj As Button
    Public Shadows Event Created As EventHandler

    Public Sub Load()
        Props.Apply(Me)
    End Sub

    Public Sub RaiseCreate()
        RaiseEvent Created(Me, EventArgs.Empty)
    End Sub
End Class

Public Class runLb
    Inherits System.Windows.Forms.Label
    Public ReadOnly Props As New LabelProps
    Public MyObj As Label
    Public Shadows Event Created As EventHandler

    Public Sub Load()
        Props.Apply(Me)
    End Sub

    Public Sub RaiseCreate()
        RaiseEvent Created(Me, EventArgs.Empty)
    End Sub
End Class

Public Class runT
    Inherits TextBox
    Public ReadOnly Props As New TextProps(Me)
    Public MyObj As TextBoks
    Public Shadows Event Created As EventHandler

    Public Sub Load()
        Props.Apply(Me)
    End Sub

    Public Sub RaiseCreate()
        RaiseEvent Created(Me, EventArgs.Empty)
    End Sub
End Class

''' <summary>Open dialog: a control never placed on a form, holding its OpenFileDialog.</summary>
Public Class runOD
    Inherits Control
    Public ReadOnly Dialog As New OpenFileDialog
    Public ReadOnly Props As New FileDialogProps(Dialog)
    Public MyObj As OpenDialog
    Public Shadows Event Created As EventHandler

    Public Sub Load()
        Props.Apply()
        Dialog.Multiselect = DaOrNet(Props.MultiSelectFiles)
    End Sub

    Public Sub RaiseCreate()
        RaiseEvent Created(Me, EventArgs.Empty)
    End Sub
End Class

''' <summary>Save dialog: a control never placed on a form, holding its SaveFileDialog.</summary>
Public Class runSD
    Inherits Control
    Public ReadOnly Dialog As New SaveFileDialog
    Public ReadOnly Props As New FileDialogProps(Dialog)
    Public MyObj As SaveDialog
    Public Shadows Event Created As EventHandler

    Public Sub Load()
        Props.Apply()
    End Sub

    Public Sub RaiseCreate()
        RaiseEvent Created(Me, EventArgs.Empty)
    End Sub
End Class

''' <summary>Print dialog: a control never placed on a form, holding the document its Props draw.</summary>
Public Class runPrD
    Inherits Control
    Public ReadOnly Document As New PrintDocument
    Public ReadOnly Props As New PrintDialogProps(Me)
    Public MyObj As PrintDialog
    Public Shadows Event Created As EventHandler

    Public Sub Load()
        AddHandler Document.BeginPrint, AddressOf Props.BeginPrint
        AddHandler Document.PrintPage, AddressOf Props.PrintPage
    End Sub

    Public Sub RaiseCreate()
        RaiseEvent Created(Me, EventArgs.Empty)
    End Sub
End Class

''' <summary>A useful object's holder: not a control, only its Props and its object.</summary>
Public Class PoleznieObj
    Public ReadOnly Props As New PoleznieProps
    Public MyObj As Poleznie

    Public Sub New(name As String)
        Props.Name = name
    End Sub
End Class

''' <summary>The small form that shows how far Initial has come, used through its default instance.</summary>
Public Class ProgressForm
    Inherits Form
    Public ReadOnly Label1 As New System.Windows.Forms.Label
    Public ReadOnly ProgressBar1 As New ProgressBar

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(300, 60)
        Label1.SetBounds(12, 10, 276, 16)
        ProgressBar1.SetBounds(12, 30, 276, 20)
        Controls.AddRange({Label1, ProgressBar1})
    End Sub

    Public Property ProgressBarValue As Integer
        Get
            Return ProgressBar1.Value
        End Get
        Set(value As Integer)
            ProgressBar1.Value = value
        End Set
    End Property
End Class
