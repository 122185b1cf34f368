''' <summary>
''' What every object of the project holds: the project, its control (obj), its name in the code and
''' its form. MyObj is the object itself, so X.MyObj.MyObj.MyForm and X.MyObj.MyForm are one member.
''' The design flags the code builds it with are kept as given.
''' </summary>
Public Class RunObject
    Public proj As Project
    Public obj As Object
    Public VBname As String
    Public MyForm As Forms
    Public ReadOnly Flags As Boolean()

    Public Sub New(ParamArray flags As Boolean())
        Me.Flags = flags
    End Sub

    Public ReadOnly Property MyObj As RunObject
        Get
            Return Me
        End Get
    End Property
End Class

''' <summary>A form's object: MyObjs lists the form itself, then its objects, in build order.</summary>
Public Class Forms
    Inherits RunObject
    Public MyObjs As Object()

    Public Sub New(ParamArray flags As Boolean())
        MyBase.New(flags)
    End Sub
End Class

Public Class Table
    Inherits RunObject

    Public Sub New(ParamArray flags As Boolean())
        MyBase.New(flags)
    End Sub
End Class

Public Class Button
    Inherits RunObject

    Public Sub New(ParamArray flags As Boolean())
        MyBase.New(flags)
    End Sub
End Class

Public Class Label
    Inherits RunObject

    Public Sub New(ParamArray flags As Boolean())
        MyBase.New(flags)
    End Sub
End Class

Public Class TextBoks
    Inherits RunObject

    Public Sub New(ParamArray flags As Boolean())
        MyBase.New(flags)
    End Sub
End Class

Public Class OpenDialog
    Inherits RunObject

    Public Sub New(ParamArray flags As Boolean())
        MyBase.New(flags)
    End Sub
End Class

Public Class SaveDialog
    Inherits RunObject

    Public Sub New(ParamArray flags As Boolean())
        MyBase.New(flags)
    End Sub
End Class

Public Class PrintDialog
    Inherits RunObject

    Public Sub New(ParamArray flags As Boolean())
        MyBase.New(flags)
    End Sub
End Class

''' <summary>A useful object of the _Useful objects form, known by its name.</summary>
Public Class Poleznie
    Inherits RunObject
    Public ReadOnly Name As String

    Public Sub New(name As String)
        Me.Name = name
    End Sub
End Class
