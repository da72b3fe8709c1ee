' Holds an acquisition control and its owner's Start and Stop buttons, passed in through
' AICtrlInit before stopping or closing. Both exits stop bulk acquisition, re-enable Start,
' disable Stop and hide the form.
Option Strict Off
Option Explicit On
Public Class frmDisplay
    Inherits System.Windows.Forms.Form

    Public WithEvents frmStart As System.Windows.Forms.Button
    Public WithEvents frmStop As System.Windows.Forms.Button
    Public WithEvents axAICtrl As AxPrineBex.AxAdvAI

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        axAICtrl.StopAcquireBulkData(0)
        frmStart.Enabled = True
        frmStop.Enabled = False
        Me.Hide()
    End Sub

    'AICtrlInit()
    '
    'Takes the wrapped control pointer and saves it in the form
    'It also take the Start button pointer so we can Enable/Disable it
    Public Sub AICtrlInit(ByVal control As AxPrineBex.AxAdvAI, _
                          ByVal cmdStart As System.Windows.Forms.Button, _
                          ByVal cmdStop As System.Windows.Forms.Button)

        ' The Stop and Closing handlers both use these stored references.
        axAICtrl = control
        frmStart = cmdStart
        frmStop = cmdStop

    End Sub

    Private Sub frmDisplay_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        axAICtrl.StopAcquireBulkData(0)
        frmStart.Enabled = True
        frmStop.Enabled = False
        Me.Hide()
        ' Cancelling the close keeps the form alive, so it is only hidden and can be shown again
        ' with its stored references unchanged.
        e.Cancel = True
    End Sub
End Class
