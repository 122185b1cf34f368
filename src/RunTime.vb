''' <summary>
''' The runtime's module-level members that the generated code calls: the running project, growing
''' arrays, design and runtime words, yes/no values and key filtering.
''' </summary>
Public Module RunTime
    ''' <summary>The one running project.</summary>
    Public ReadOnly RunProj As New Project

    ''' <summary>The running project under the name that objects and handlers use.</summary>
    Public ReadOnly Property proj As Project
        Get
            Return RunProj
        End Get
    End Property

    ''' <summary>Runtime words in the program's language, English.</summary>
    Private ReadOnly words As New Dictionary(Of String, String) From {{"Да", "Yes"}}

    ''' <summary>Grows a form array by one slot, creating it when Nothing. The two numbers are taken as given.</summary>
    Public Sub ReDims(ByRef arr As Forms(), first As Integer, second As Integer)
        ReDim Preserve arr(If(arr Is Nothing, 0, arr.Length))
    End Sub

    ''' <summary>Grows an object array by one slot, creating it when Nothing. The two numbers are taken as given.</summary>
    Public Sub ReDimsO(ByRef arr As Object(), first As Integer, second As Integer)
        ReDim Preserve arr(If(arr Is Nothing, 0, arr.Length))
    End Sub

    ''' <summary>A design value in the program's language. The design values are written in English, its language.</summary>
    Public Function PEREVESTI(value As String, design As Boolean) As String
        Return value
    End Function

    ''' <summary>A runtime word in the program's language: "Да" gives "Yes". A word not in the table stays as it is.</summary>
    Public Function trans(word As String, a As Boolean, b As Boolean, c As Boolean, d As Boolean) As String
        Return If(words.ContainsKey(word), words(word), word)
    End Function

    ''' <summary>True for the program's "Yes", in any case.</summary>
    Public Function DaOrNet(value As Object) As Boolean
        Return UCase(value) = UCase(trans("Да", False, False, False, False))
    End Function

    ''' <summary>A Boolean as it is, any other value through DaOrNet.</summary>
    Public Function returnBoolean(x As Object) As Boolean
        If TypeOf x Is Boolean Then Return x
        Return DaOrNet(x)
    End Function

    ''' <summary>
    ''' True to discard the typed key. A box whose AllowInput is "All" takes every key; any other
    ''' AllowInput lists the characters the box takes.
    ''' </summary>
    Public Function TextBoxAllow(sender As Object, e As KeyPressEventArgs) As Boolean
        Dim allow As String = sender.Props.AllowInput
        Return allow <> "All" AndAlso Not allow.Contains(e.KeyChar)
    End Function

    ''' <summary>A colour from "R; G; B;" or a colour's name. Anything else, "Nothing" included, is Color.Empty: the control keeps its own.</summary>
    Friend Function ToColor(value As String) As Color
        If value Is Nothing Then Return Color.Empty
        If value.Contains(";") Then
            Dim rgb = value.Split(";"c).Take(3).Select(Function(part) CInt(part)).ToArray()
            Return Color.FromArgb(rgb(0), rgb(1), rgb(2))
        End If
        Dim named = Color.FromName(value)
        Return If(named.IsKnownColor, named, Color.Empty)
    End Function

    ''' <summary>A font from the design values of a control or dialog.</summary>
    Friend Function ToFont(family As String, size As String, bold As String, italic As String, strikeout As String, underline As String) As Font
        Dim style = If(DaOrNet(bold), FontStyle.Bold, FontStyle.Regular) Or If(DaOrNet(italic), FontStyle.Italic, FontStyle.Regular) Or
            If(DaOrNet(strikeout), FontStyle.Strikeout, FontStyle.Regular) Or If(DaOrNet(underline), FontStyle.Underline, FontStyle.Regular)
        Return New Font(family, CSng(size), style)
    End Function
End Module

''' <summary>
''' The running project: its folders, its forms in build order and every object of them by its
''' unique name "FormName.ObjectName".
''' </summary>
Public Class Project
    Public isINITIALIZATED As Boolean
    Public isCLOSING As Boolean
    ''' <summary>The program's folder, with its trailing separator.</summary>
    Public pPath As String
    Public iPath As String
    Public iPathShort As String
    Public f As Forms()
    ''' <summary>The event being handled, Nothing between events.</summary>
    Public Sobyt As PropertysSobyt
    Private ReadOnly objects As New Dictionary(Of String, Object)

    ''' <summary>Indexes the control of every object of every form under "FormName.ObjectName", by their Props.Name.</summary>
    Public Sub GetAllObjects()
        objects.Clear()
        For Each form In f
            For Each o In form.MyObjs
                objects(form.obj.Props.Name & "." & o.obj.Props.Name) = o.obj
            Next
        Next
    End Sub

    ''' <summary>The control of the object indexed under name by GetAllObjects.</summary>
    Public Function GetObjFromUniqName(name As String) As Object
        Return objects(name)
    End Function
End Class

''' <summary>
''' The event being handled: opened at the start of a handler, it stands as RunProj.Sobyt until
''' Zavershit gives the place back to the event it interrupted.
''' </summary>
Public Class PropertysSobyt
    Public ReadOnly Obj As RunObject
    Public ReadOnly E As EventArgs
    Public ReadOnly Value As Object
    Public ReadOnly Name As String
    Private ReadOnly previous As PropertysSobyt

    Public Sub New(obj As RunObject, e As EventArgs, value As Object, name As String)
        Me.Obj = obj
        Me.E = e
        Me.Value = value
        Me.Name = name
        previous = RunProj.Sobyt
        RunProj.Sobyt = Me
    End Sub

    Public Sub Zavershit()
        RunProj.Sobyt = previous
    End Sub
End Class
