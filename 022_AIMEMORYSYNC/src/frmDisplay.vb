' Stops bulk acquisition on an acquisition control borrowed from the caller and resets the
' caller's start and stop buttons, both on Stop and on closing; AICtrlInit must run first.
Imports PrineBex
Partial Public Class frmDisplay
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public WithEvents frmStart As System.Windows.Forms.Button
    Public WithEvents frmStop As System.Windows.Forms.Button
    Public WithEvents axAICtrl As AxPrineBex.AxAdvAI


    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        axAICtrl.StopAcquireBulkData(0)
        frmStart.Enabled = True
        frmStop.Enabled = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Keeps references to the caller's control and buttons, which both stop paths below use.
    ''' </summary>
    Public Sub AICtrlInit(ByVal control As AxPrineBex.AxAdvAI, ByVal cmdStart As Button, ByVal cmdStop As Button)
        axAICtrl = control
        frmStart = cmdStart
        frmStop = cmdStop
    End Sub

    Private Sub frmDisplay_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.axAICtrl.StopAcquireBulkData(0)
        frmStart.Enabled = True
        frmStop.Enabled = False
        Me.Hide()
        ' Cancelling keeps the form alive for reuse; it is only hidden.
        e.Cancel = True
    End Sub
End Class
