''' <summary>What the Props of every run control and dialog hold: its name, tag, index and position.</summary>
Public Class RunProps
    Public Property Name As String
    Public Property Tag As String
    Public Property Index As String
    Public Property X As String
    Public Property Y As String
End Class

''' <summary>
''' The design values every visible run control and form holds. Initial sets them all as text, then
''' Load hands the ones that change what the user sees to the control through Apply; the rest are
''' kept as given.
''' </summary>
Public Class ControlProps
    Inherits RunProps
    Public Property Width As String
    Public Property Height As String
    Public Property Visible As String
    Public Property Enabled As String
    Public Property BackColor As String
    Public Property ForeColor As String
    Public Overridable Property Text As String
    Public Property Cursor As String
    Public Property TabIndex As String
    Public Property TabStop As String
    Public Property ToolTip As String
    Public Property MaximumHeight As String
    Public Property MaximumWidth As String
    Public Property MinimumHeight As String
    Public Property MinimumWidth As String
    Private contextMenu As String

    ''' <summary>The context menu, set as Props(True); kept as given.</summary>
    Default Public Property ContextMenuStrip(design As Boolean) As String
        Get
            Return contextMenu
        End Get
        Set(value As String)
            contextMenu = value
        End Set
    End Property

    Public Overridable Sub Apply(c As Control)
        Place(c)
        c.Enabled = DaOrNet(Enabled)
        If Not ToColor(BackColor).IsEmpty Then c.BackColor = ToColor(BackColor)
        If Not ToColor(ForeColor).IsEmpty Then c.ForeColor = ToColor(ForeColor)
        If Text IsNot Nothing Then c.Text = Text
        c.Visible = DaOrNet(Visible)
    End Sub

    ''' <summary>Position and size.</summary>
    Protected Overridable Sub Place(c As Control)
        c.Bounds = New Rectangle(CInt(X), CInt(Y), CInt(Width), CInt(Height))
    End Sub
End Class

''' <summary>A form's design values. Its size is the size inside its border.</summary>
Public Class FormProps
    Inherits ControlProps
    Public Property AllowRunCopies As String
    Public Property AssociateWithExtensions As String
    Public Property AutoRun As String
    Public Property AutoScrollMinSizeHeight As String
    Public Property AutoScrollMinSizeWidth As String
    Public Property AutoScrollPositionX As String
    Public Property AutoScrollPositionY As String
    Public Property BackgroundImage As String
    Public Property BackgroundImageLayout As String
    Public Property ControlBox As String
    Public Property ForbidClose As String
    Public Property ForbidMaximize As String
    Public Property ForbidMinimize As String
    Public Property FormBorderStyle As String
    Public Property Icon As String
    Public Property MainForm As String
    Public Property Opacity As String
    Public Property Scroll As String
    Public Property ShowIcon As String
    Public Property ShowInTaskbar As String
    Public Property ShowInTray As String
    Public Property StartPosition As String
    Public Property TopMost As String
    Public Property TransparentcyKey As String
    Private mainMenu As String

    ''' <summary>The main menu, set as MainMenuStrip(True); kept as given.</summary>
    Public Property MainMenuStrip(design As Boolean) As String
        Get
            Return mainMenu
        End Get
        Set(value As String)
            mainMenu = value
        End Set
    End Property

    Protected Overrides Sub Place(c As Control)
        CType(c, Form).StartPosition = If(StartPosition = "Center screen", FormStartPosition.CenterScreen, FormStartPosition.Manual)
        c.Location = New Point(CInt(X), CInt(Y))
        c.ClientSize = New Size(CInt(Width), CInt(Height))
    End Sub
End Class

''' <summary>The design values of a control placed on a form: anchor, dock, font and border too.</summary>
Public Class BoxProps
    Inherits ControlProps
    Public Property Anchor As String
    Public Property Dock As String
    Public Property FontBold As String
    Public Property FontFamily As String
    Public Property FontItalic As String
    Public Property FontSize As String
    Public Property FontStrikeout As String
    Public Property FontUnderline As String
    Public Property BorderStyle As String

    Public Overrides Sub Apply(c As Control)
        MyBase.Apply(c)
        c.Font = ToFont(FontFamily, FontSize, FontBold, FontItalic, FontStrikeout, FontUnderline)
        Dim sides = AnchorStyles.None
        For Each word In Anchor.ToLower().Split("_"c, " "c)
            Select Case word
                Case "top" : sides = sides Or AnchorStyles.Top
                Case "bottom" : sides = sides Or AnchorStyles.Bottom
                Case "left", "letf" : sides = sides Or AnchorStyles.Left
                Case "right" : sides = sides Or AnchorStyles.Right
            End Select
        Next
        c.Anchor = sides
        Dim bordered As Object = c
        Select Case BorderStyle
            Case "Nothing" : bordered.BorderStyle = Windows.Forms.BorderStyle.None
            Case "3D" : bordered.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
        End Select
    End Sub
End Class

Public Class LabelProps
    Inherits BoxProps
    Public Property AutoEllipsis As String
    Public Property BackgroundImage As String
    Public Property BackgroundImageLayout As String
    Public Property Image As String
    Public Property ImageAlign As String
    Public Property PaddingBottom As String
    Public Property PaddingLeft As String
    Public Property PaddingRight As String
    Public Property PaddingTop As String
    Public Property TextAlign As String
End Class

Public Class ButtonProps
    Inherits LabelProps
    Public Property FlatStyle As String
    Public Property TextImageRelation As String
End Class

''' <summary>A text box's design values. Text is live: it is what the box holds, typed by the user or set.</summary>
Public Class TextProps
    Inherits BoxProps
    Private ReadOnly box As TextBox
    Public Property AllowInput As String
    Public Property HideSelection As String
    Public Property MaximumLength As String
    Public Property MultiLine As String
    Public Property PasswordChar As String
    Public Property [ReadOnly] As String
    Public Property ScrollBars As String
    Public Property SelectedText As String
    Public Property SelectionLength As String
    Public Property SelectionStart As String
    Public Property TextPosition As String
    Public Property WordWrap As String

    Public Sub New(box As TextBox)
        Me.box = box
    End Sub

    Public Overrides Property Text As String
        Get
            Return box.Text
        End Get
        Set(value As String)
            box.Text = value
        End Set
    End Property
End Class

''' <summary>
''' An open or save dialog's design values. Apply hands them to the dialog; Showdialog shows it, and
''' FileName holds the chosen file afterwards.
''' </summary>
Public Class FileDialogProps
    Inherits RunProps
    Private ReadOnly dialog As FileDialog
    Public Property CheckFileExists As String
    Public Property CheckPathExists As String
    Public Property DefaultExt As String
    Public Property FileName As String
    Public Property Filter As String
    Public Property FilterIndex As String
    Public Property InitialDirectory As String
    Public Property MultiSelectFiles As String
    Public Property Title As String
    ''' <summary>Whether the user cancelled the last Showdialog.</summary>
    Public Property Wascancel As Boolean

    Public Sub New(dialog As FileDialog)
        Me.dialog = dialog
    End Sub

    Public Sub Apply()
        dialog.CheckFileExists = DaOrNet(CheckFileExists)
        dialog.CheckPathExists = DaOrNet(CheckPathExists)
        dialog.DefaultExt = DefaultExt
        dialog.FileName = FileName
        dialog.Filter = Filter
        dialog.FilterIndex = CInt(FilterIndex)
        dialog.InitialDirectory = InitialDirectory
        dialog.Title = Title
    End Sub

    Public Sub Showdialog()
        Wascancel = dialog.ShowDialog() <> DialogResult.OK
        If Not Wascancel Then FileName = dialog.FileName
    End Sub
End Class

''' <summary>A useful object's values: its name, and the file and path helpers of "_Files and paths".</summary>
Public Class PoleznieProps
    Public Property Name As String

    ''' <summary>The file's extension with its dot: ".xlsx" for "a.xlsx".</summary>
    Public Function Getextension(file As String) As String
        Return Path.GetExtension(file)
    End Function
End Class
