' Declares one window's event-bound controls as module-level fields: a table, four buttons, print,
' open and save dialogs, a label and a text box. It also handles how the window closes. Closing
' ends the application when Props.MainForm matches or proj.isCLOSING is set, otherwise it only
' hides the window, and Props.ForbidClose blocks closing entirely.
Partial Module CodeAlg
#Region "Window1"
Public WithEvents Window10Window10 As New runF
Public Sub Window10Window10_DisposedEnd(sender As Object, e As System.EventArgs) Handles Window10Window10.Disposed
If DaOrNet(Window10Window10.Props.MainForm) Then
' Set before Application.Exit so that the FormClosing it raises takes the exit branch rather than
' being cancelled.
proj.isCLOSING = True
Application.Exit()
End If
End Sub
Public Sub Window10Window10_FormClosingNado(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Window10Window10.FormClosing
If DaOrNet(Window10Window10.Props.ForbidClose) Then
e.Cancel = True
Exit Sub
End If
If UCase(Window10Window10.Props.MainForm) = UCase(trans("Да", False, False, False, False)) Or proj.isCLOSING
Window10Window10.Hide()
Application.Exit()
Else
e.Cancel = True
Window10Window10.Hide()
End If
End Sub

#Region "Table10"
Public WithEvents Window10Table10 As New runTl
#End Region

#Region "OpenButton0"
Public WithEvents Window10OpenButton0 As New runB
#End Region

#Region "SaveButton0"
Public WithEvents Window10SaveButton0 As New runB
#End Region

#Region "PreviewButton0"
Public WithEvents Window10PreviewButton0 As New runB
#End Region

#Region "PrintButton0"
Public WithEvents Window10PrintButton0 As New runB
#End Region

#Region "Print_dialog10"
Public WithEvents Window10Print_dialog10 As New runPrD
#End Region

#Region "Open_dialog10"
Public WithEvents Window10Open_dialog10 As New runOD
#End Region

#Region "Label10"
Public WithEvents Window10Label10 As New runLb
#End Region

#Region "TextSheetName0"
Public WithEvents Window10TextSheetName0 As New runT
''' <summary>
''' TextBoxAllow's result becomes Handled, so a True return discards the typed character.
''' </summary>
Public Sub Window10TextSheetName0_KeyPressNado(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Window10TextSheetName0.KeyPress
e.Handled = TextBoxAllow(sender, e)
End Sub
#End Region

#Region "Save_dialog10"
Public WithEvents Window10Save_dialog10 As New runSD
#End Region

#End Region
End Module
