''' <summary>
''' Configures and monitors digital-input status-change events through the AxAdvDIO1 control. On
''' load or after a device is picked, each DI port is queried, and the ports that answer are listed.
''' PMPorts maps each list position to its real port number. Picking a list entry loads that port's
''' mask, scan range and enable flag into the text boxes, and Set writes them back. Start and Stop
''' toggle the control's EventEnabled. Each OnDiStatusChange event bumps a per-list-entry counter in
''' StatusChCount and, for the selected entry, shows the scanned port values in hex.
''' </summary>
Public Class Form1

    Dim ScanStart As Long
    Dim ScanCount As Long
    Dim bResult As Boolean
    Dim DiPortCount As Long

    Dim PortStart As Long
    Dim PortCount As Long
    Dim staChangeCount As Long

    ''' <summary>
    ''' Indexed by list position and holds the DI port number, with -1 marking a cleared slot; the
    ''' declaration gives indices 0 to 32.
    ''' </summary>
    Dim PMPorts(32) As Long
    ''' <summary>
    ''' Event counts per list position, zeroed on Start.
    ''' </summary>
    Dim StatusChCount(32) As Long

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub GetProperties()
        txtDevNum.Text = AxAdvDIO1.deviceNumber
        txtDevName.Text = AxAdvDIO1.DeviceName
        DiPortCount = AxAdvDIO1.DiPortCount
        Call GetDiPMPortList()
        ' Setting SelectedIndex raises lstDiPMPorts_SelectedIndexChanged, which fills the mask,
        ' range and enable fields for the first listed port.
        If lstDiPMPorts.Items.Count > 0 Then lstDiPMPorts.SelectedIndex = 0
    End Sub

    Private Sub GetDiPMPortList()
        On Error GoTo ErrHandler
        Dim i As Integer
        ' This local shadows the form-level PortCount and serves as the next free slot in PMPorts.
        Dim PortCount As Long = 0
        Dim Enable As Integer
        Dim Mask As Integer
        Dim Start As Integer
        Dim Count As Integer

        ' Clears slots left by a previous device so old port numbers cannot match incoming events.
        For i = 0 To DiPortCount - 1
            PMPorts(i) = -1
        Next i
        Me.lstDiPMPorts.Items.Clear()

        Me.txtMask.Text = ""
        Me.txtPortStart.Text = ""
        Me.txtPortCount.Text = ""
        chkEnable.Checked = False

        For i = 0 To DiPortCount - 1
            bResult = False
            ' Only the success flag is used here. If ports 0 and 2 succeed, PMPorts(0)=0 and
            ' PMPorts(1)=2, and the list shows Port00 and Port02.
            bResult = Me.AxAdvDIO1.GetDiStatusChangeSetting(i, Enable, Mask, Start, Count)
            If bResult Then
                PMPorts(PortCount) = i
                PortCount += 1
                Me.lstDiPMPorts.Items.Add("Port" & Format(i, "00"))
            End If
        Next i
        Exit Sub
ErrHandler:
        Me.txtErrCde.Text = AxAdvDIO1.LastErrorCode
        Me.txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        bResult = False
        ' Resume Next continues after the failing statement. If the query itself raises, bResult
        ' stays False and that port is not listed.
        Resume Next
    End Sub

    Private Sub btnSelDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelDev.Click
        On Error GoTo ErrHandler
        bResult = AxAdvDIO1.SelectDevice()
        If bResult Then
            lstDiPMPorts.Items.Clear()
            lstPortScan.Items.Clear()
            GetProperties()
            ' The Start/Stop buttons and scan display are reset only when the control reports
            ' events off; otherwise they are left as they were.
            If AxAdvDIO1.EventEnabled = False Then
                btnStart.Enabled = True
                btnStop.Enabled = False
                lstPortScan.Items.Clear()
                txtStatusChCount.Text = ""
            End If
        End If
        Exit Sub
ErrHandler:
        Me.txtErrCde.Text = AxAdvDIO1.LastErrorCode
        Me.txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
    End Sub
    ' Setting : When users click 'Exit' button, application
    ' will disable  DI Portmatch Event to inactive.
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        AxAdvDIO1.EventEnabled = False
        btnStart.Enabled = True
        btnStop.Enabled = False
        Me.Close()
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        On Error GoTo ErrHandler
        Dim DiPort As Long
        Dim Mask As Long
        Dim Enable As Boolean

        ' With no selection, the index is -1, the lookup raises, and the handler runs.
        DiPort = PMPorts(lstDiPMPorts.SelectedIndex)

        ' The mask text is read as hex, so "3F" becomes 63.
        Mask = ToByte(Me.txtMask.Text)
        ' Implicit text-to-number conversion; non-numeric text raises error 13, which the handler
        ' reports from Err rather than from the control.
        PortStart = txtPortStart.Text
        PortCount = txtPortCount.Text

        If chkEnable.Checked = True Then
            Enable = True
        Else
            Enable = False
        End If

        ' When unchecked, the range and mask are not written; only the disable call below runs.
        If Enable Then
            bResult = AxAdvDIO1.AssignDiStatusChangeDiScanRange(DiPort, PortStart, _
                                                        PortCount)
            If bResult = False Then
                ' Jumping here leaves Err.Number at 0, so the handler shows the control's own
                ' error code and message.
                GoTo ErrHandler
            End If

            bResult = AxAdvDIO1.SetDiStatusChange(DiPort, Mask)
            If bResult = False Then
                txtErrCde.Text = AxAdvDIO1.LastErrorCode
                txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
            End If
        End If
        ' Runs in both cases, and its result is not checked.
        AxAdvDIO1.EnableDiStatusChange(DiPort, Enable)
        Exit Sub
ErrHandler:
        If Err.Number = 13 Then
            Me.txtErrCde.Text = Err.Number
            Me.txtErrMsg.Text = Err.Description
        Else
            Me.txtErrCde.Text = AxAdvDIO1.LastErrorCode
            Me.txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        End If

    End Sub

    'DESCRIPTION ; This Function Convert String Data To Byte Value
    Private Function ToByte(ByVal StrTemp As String) As Byte
        Dim bResult As Byte
        Dim bTemp(2) As Byte
        Dim SetLen As Long
        ' An odd length is padded with a leading "0", so "F" becomes "0F", which is 15. An empty
        ' string stays at length 0 and yields 0.
        SetLen = Len(StrTemp)

        If SetLen Mod 2 Then
            StrTemp = "0" & StrTemp
            SetLen = SetLen + 1
        End If

        If (StrTemp = "") Then
            bResult = 0
        Else
            ' The first character is the high nibble. For "3F" this gives 3*16 + 15 = 63.
            bTemp(1) = ToBin(StrTemp.Substring(0, 1)) * 16
            bTemp(2) = ToBin(StrTemp.Substring(1))
            bResult = bTemp(1) + bTemp(2)
        End If
        ToByte = bResult
    End Function

    Private Function ToBin(ByVal strTemp As String) As Byte
        Dim bResult As Byte

        ' Each character from "1" to "9" and "a" to "f" (either case) maps to its value. "0" and
        ' any other string leave the default 0.
        If strTemp = "1" Then bResult = 1
        If strTemp = "2" Then bResult = 2
        If strTemp = "3" Then bResult = 3
        If strTemp = "4" Then bResult = 4
        If strTemp = "5" Then bResult = 5
        If strTemp = "6" Then bResult = 6
        If strTemp = "7" Then bResult = 7
        If strTemp = "8" Then bResult = 8
        If strTemp = "9" Then bResult = 9
        If strTemp = "a" Or strTemp = "A" Then bResult = 10
        If strTemp = "b" Or strTemp = "B" Then bResult = 11
        If strTemp = "c" Or strTemp = "C" Then bResult = 12
        If strTemp = "d" Or strTemp = "D" Then bResult = 13
        If strTemp = "e" Or strTemp = "E" Then bResult = 14
        If strTemp = "f" Or strTemp = "F" Then bResult = 15
        ToBin = bResult

    End Function

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        On Error GoTo ErrHandler
        Dim i As Long

        ' Counters are cleared before events are turned on, so counts start fresh for each run.
        For i = 0 To 31
            StatusChCount(i) = 0
        Next i
        txtStatusChCount.Text = 0

        btnStart.Enabled = False
        btnStop.Enabled = True
        AxAdvDIO1.EventEnabled = True
        Exit Sub
ErrHandler:
        Me.txtErrCde.Text = AxAdvDIO1.LastErrorCode
        Me.txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        btnStart.Enabled = True
        btnStop.Enabled = False
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        AxAdvDIO1.EventEnabled = False
        btnStart.Enabled = True
        btnStop.Enabled = False
    End Sub

    Private Sub lstDiPMPorts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDiPMPorts.SelectedIndexChanged
        On Error GoTo ErrHandler
        Dim bResult As Boolean
        Dim DiPort As Long
        Dim Mask As Long
        Dim Enable As Long

        DiPort = PMPorts(lstDiPMPorts.SelectedIndex)
        ' Fills the form-level PortStart and PortCount, which the event handler later uses to
        ' label scanned ports.
        bResult = AxAdvDIO1.GetDiStatusChangeSetting(DiPort, Mask, _
                                                Enable, PortStart, PortCount)
        ' Shown in hex, the same format ToByte reads back, so 63 displays as "3F".
        txtMask.Text = Hex(Mask)
        txtPortStart.Text = PortStart
        txtPortCount.Text = PortCount

        If Enable Then
            chkEnable.Checked = True
        Else
            chkEnable.Checked = False
        End If
        Exit Sub
' This handler only refreshes the device number and name; no error text is shown.
ErrHandler:
        Me.txtDevNum.Text = AxAdvDIO1.deviceNumber
        Me.txtDevName.Text = AxAdvDIO1.DeviceName
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetProperties()
    End Sub

    Private Sub axAdvDIO1_OnDiStatusChange(ByVal sender As System.Object, ByVal e As AxAdvDIOLib._IAdvDIOEvents_OnDiStatusChangeEvent) Handles AxAdvDIO1.OnDiStatusChange
        ' Find one of the DI Port with Status Change finded.
        On Error GoTo ErrHandler
        Dim i As Long
        ' Finds the list position of the reporting port. If none matches, no counter is
        ' incremented and i leaves the loop as 32.
        For i = 0 To 31
            If PMPorts(i) = e.port Then
                StatusChCount(i) += 1
                Exit For
            End If
        Next i

        ' Compares list positions, since PMPorts shares its index with the list.
        If (lstDiPMPorts.SelectedIndex = i) Then
            txtStatusChCount.Text = StatusChCount(i)
            If e.scanCount Then
                Dim strDisp As String
                Dim PortIdx As Long
                lstPortScan.Items.Clear()
                ' Reuses i. Rows are labelled from PortStart, so PortStart 2 with scanCount 3
                ' gives Port02, Port03 and Port04, each followed by its value in hex with an " H"
                ' suffix.
                For i = 0 To e.scanCount - 1
                    PortIdx = PortStart + i
                    strDisp = Hex(e.data(i)) & " H"
                    Dim lstItem As ListViewItem
                    lstItem = Me.lstPortScan.Items.Add("Port" & Format(PortIdx, "00"))
                    lstItem.SubItems.Add(Hex(e.data(i)) & " H")
                Next i
            End If
        End If
        Exit Sub
ErrHandler:
        Me.txtErrCde.Text = AxAdvDIO1.LastErrorCode
        Me.txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
    End Sub


    ''' <summary>
    ''' Has an empty body; changes to the counter text trigger nothing.
    ''' </summary>
    Private Sub txtStatusChCount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStatusChCount.TextChanged

    End Sub
End Class
