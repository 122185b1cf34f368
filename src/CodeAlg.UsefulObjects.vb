' Declares module-level, event-bound objects: a form held in a runF and ten PoleznieObj instances,
' each built once with its own name string. The form's Disposed and FormClosing handlers decide
' whether closing it ends the application or only hides it. They decide this from the form's Props
' and the shared proj.isCLOSING flag.
Partial Module CodeAlg
#Region "_Useful_objects0"
Public WithEvents _Useful_objects0_Useful_objects0 As New runF
''' <summary>
''' Setting proj.isCLOSING before Application.Exit matters because Application.Exit raises
''' FormClosing, and a cancelled FormClosing stops the exit. With the flag set, these handlers take
''' the exit branch instead of cancelling.
''' </summary>
Public Sub _Useful_objects0_Useful_objects0_DisposedEnd(sender As Object, e As System.EventArgs) Handles _Useful_objects0_Useful_objects0.Disposed
If DaOrNet(_Useful_objects0_Useful_objects0.Props.MainForm) Then
proj.isCLOSING = True
Application.Exit()
End If
End Sub
Public Sub _Useful_objects0_Useful_objects0_FormClosingNado(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles _Useful_objects0_Useful_objects0.FormClosing
If DaOrNet(_Useful_objects0_Useful_objects0.Props.ForbidClose) Then
e.Cancel = True
Exit Sub
End If
If UCase(_Useful_objects0_Useful_objects0.Props.MainForm) = UCase(trans("Да", False, False, False, False)) Or proj.isCLOSING
_Useful_objects0_Useful_objects0.Hide()
Application.Exit()
Else
' Cancelling and then hiding keeps this runF instance alive, so the same WithEvents field can be
' shown again later without being recreated.
e.Cancel = True
_Useful_objects0_Useful_objects0.Hide()
End If
End Sub

#Region "_Screen0"
Public WithEvents _Useful_objects0_Screen0 As New PoleznieObj("_Screen")
#End Region

#Region "_Files and paths0"
Public WithEvents _Useful_objects0_Files_and_paths0 As New PoleznieObj("_Files and paths")
#End Region

#Region "_Interrupts0"
Public WithEvents _Useful_objects0_Interrupts0 As New PoleznieObj("_Interrupts")
#End Region

#Region "_System0"
Public WithEvents _Useful_objects0_System0 As New PoleznieObj("_System")
#End Region

#Region "_Registry0"
Public WithEvents _Useful_objects0_Registry0 As New PoleznieObj("_Registry")
#End Region

#Region "_Call event0"
Public WithEvents _Useful_objects0_Call_event0 As New PoleznieObj("_Call event")
#End Region

#Region "_Text0"
Public WithEvents _Useful_objects0_Text0 As New PoleznieObj("_Text")
#End Region

#Region "_Show messange0"
Public WithEvents _Useful_objects0_Show_messange0 As New PoleznieObj("_Show messange")
#End Region

#Region "_Date0"
Public WithEvents _Useful_objects0_Date0 As New PoleznieObj("_Date")
#End Region

#Region "_Advanced tools0"
Public WithEvents _Useful_objects0_Advanced_tools0 As New PoleznieObj("_Advanced tools")
#End Region

#End Region
End Module
