''' <summary>
''' Drives a digital-input device control so that pattern matching can be set up and watched port by
''' port. Loading the form or picking a device reads the device's properties and probes each input
''' port, listing only those whose pattern-match settings can be read. Choosing a listed port loads
''' its mask, pattern, scan range and enable flag into the fields, and Set writes them back. Start
''' and Stop switch the control's events on and off. Each pattern-match event adds one to that
''' port's counter and, for the selected port, lists the scanned port data. PMPorts and PatternCount
''' share one indexing: list item index plus one.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private ScanStart As Long
    Private ScanCount As Long
    Private bResult As Boolean
    ''' <summary>
    ''' Filled from the control in GetProperties and bounds the port probe loop.
    ''' </summary>
    Private DiPortCount As Long
    ''' <summary>
    ''' Slot j holds the port number behind list item j - 1. A value of -1 marks a cleared slot.
    ''' </summary>
    Private PMPorts(32) As Long
    Private PortStart As Long
    Private PortCount As Long
    ''' <summary>
    ''' Indexed like PMPorts and reset to zero by Start.
    ''' </summary>
    Private PatternCount(32) As Long

    ''' <summary>
    ''' Runs on Load and after a device is selected. Selecting item 0 raises SelectedIndexChanged,
    ''' so the fields show the first listed port.
    ''' </summary>
    Private Sub GetProperties()

        txtDevNum.Text = AxAdvDIO1.DeviceNumber
        txtDevName.Text = AxAdvDIO1.DeviceName

        DiPortCount = AxAdvDIO1.DiPortCount
        GetDiPMPortList()
        If (lstDiPMPorts.Items.Count > 0) Then
            lstDiPMPorts.SelectedIndex = 0
        End If
    End Sub

    Private Sub GetDiPMPortList()

        On Error GoTo L0
        Dim i As Integer, j As Long

        ' Clears only slots 1 to DiPortCount; higher slots keep their old values.
        For i = 1 To DiPortCount
            PMPorts(i) = -1
        Next
        j = 1
        lstDiPMPorts.Items.Clear()
        txtMask.Text = ""
        txtPattern.Text = ""
        txtPortStart.Text = ""
        txtPortCount.Text = ""
        chkEnable.Checked = False

        For i = 0 To DiPortCount - 1
            bResult = False
            ' Only the Boolean result is used here. A port whose settings query succeeds counts as
            ' supporting pattern matching.
            bResult = AxAdvDIO1.GetDiPatternMatchSetting(i, 0, 0, 0, 0, 0)
            If (bResult) Then
                ' j advances only on success, so PMPorts stays in step with the list. For example,
                ' if ports 0 and 3 succeed, then PMPorts(1) = 0, PMPorts(2) = 3, and the list
                ' shows Port00 and Port03.
                PMPorts(j) = i
                j = j + 1
                lstDiPMPorts.Items.Add("Port" & Format(i, "00"))
            End If
        Next
        Exit Sub
L0:
        txtErrCde.Text = AxAdvDIO1.LastErrorCode
        txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        bResult = False
        ' Resumes at the next statement, so one failing port does not stop the probe.
        Resume Next

    End Sub

    Private Sub btnSelDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelDev.Click
        On Error GoTo L0
        bResult = AxAdvDIO1.SelectDevice()
        If (bResult) Then
            lstDiPMPorts.Items.Clear()
            lstPortScan.Items.Clear()
            GetProperties()


            ' The Start/Stop buttons are reset only when events are already off.
            If (Not AxAdvDIO1.EventEnabled) Then
                btnStart.Enabled = True
                btnStop.Enabled = False
                lstPortScan.Items.Clear()
                txtPatternCount.Text = ""
            End If
        End If
        Exit Sub

L0:
        txtErrCde.Text = AxAdvDIO1.LastErrorCode
        txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        AxAdvDIO1.EventEnabled = False
        btnStart.Enabled = True
        btnStop.Enabled = False
        Me.Close()
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        On Error GoTo L0
        For i As Long = 1 To 32
            PatternCount(i) = 0
        Next
        btnStart.Enabled = False
        btnStop.Enabled = True
        AxAdvDIO1.EventEnabled = True
        Exit Sub
L0:
        txtErrCde.Text = AxAdvDIO1.LastErrorCode
        txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        btnStart.Enabled = True
        btnStop.Enabled = False
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        btnStart.Enabled = True
        btnStop.Enabled = False
        AxAdvDIO1.EventEnabled = False
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click

        On Error GoTo L0
        Dim i As Long, Pattern As Long, Mask As Long, Enable As Boolean

        ' Turns the list selection into a device port number through PMPorts.
        i = PMPorts(lstDiPMPorts.SelectedIndex + 1)
        Mask = ToByte(txtMask.Text)
        Pattern = ToByte(txtPattern.Text)
        ' Text is converted to Long on assignment. Non-numeric text raises error 13, which L0
        ' reports.
        PortStart = txtPortStart.Text
        PortCount = txtPortCount.Text

        If (chkEnable.Checked = True) Then
            Enable = True
        Else
            Enable = False
        End If

        If (Enable = True) Then
            ' The scan range is assigned before the pattern; a failure is shown, and the pattern
            ' is then neither set nor enabled.
            bResult = AxAdvDIO1.AssignDiPatternMatchDiScanRange(i, PortStart, PortCount)
            If (Not bResult) Then
                GoTo L0
            End If


            bResult = AxAdvDIO1.SetDiPatternMatch(i, Pattern, Mask)
            If (Not bResult) Then
                txtErrCde.Text = AxAdvDIO1.LastErrorCode
                txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
            End If
        End If
        ' Runs whether or not the box is checked, so unchecking only disables matching and leaves
        ' range and pattern untouched. It also runs after a failed SetDiPatternMatch.
        AxAdvDIO1.EnableDiPatternMatch(i, Enable)
        Exit Sub
L0:
        ' Error 13 comes from a text conversion; any other error is reported from the control.
        If Err.Number = 13 Then
            txtErrCde.Text = Err.Number
            txtErrMsg.Text = Err.Description
        Else
            txtErrCde.Text = AxAdvDIO1.LastErrorCode
            txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        End If
    End Sub

    ''' <summary>
    ''' Converts one or two hex digits to a byte. "A5" gives 10 * 16 + 5 = 165. "F" is padded to
    ''' "0F" and gives 15. For longer text the second part is more than one character, so ToBin
    ''' returns 0 for it.
    ''' </summary>
    Private Function ToByte(ByVal StrTemp As String) As Byte
        Dim ByteLen As Long
        Dim TempByte(2) As Byte

        ByteLen = Len(StrTemp)
        If (ByteLen Mod 2) Then
            StrTemp = "0" & StrTemp
            ByteLen = ByteLen + 1
        End If
        ' Empty text has even length, skips padding and returns 0 here.
        If (StrTemp = "") Then
            ToByte = 0
            Exit Function
        End If
        TempByte(1) = ToBin(StrTemp.Substring(0, 1)) * 16
        TempByte(2) = ToBin(StrTemp.Substring(1))
        ToByte = TempByte(1) + TempByte(2)
    End Function

    ''' <summary>
    ''' Returns the value of a single hex digit. "0" and any unrecognised text fall through to the
    ''' default of 0.
    ''' </summary>
    Private Function ToBin(ByVal strTemp As String) As Byte

        If (strTemp = "1") Then
            ToBin = 1
        End If
        If (strTemp = "2") Then
            ToBin = 2
        End If
        If (strTemp = "3") Then
            ToBin = 3
        End If
        If (strTemp = "4") Then
            ToBin = 4
        End If
        If (strTemp = "5") Then
            ToBin = 5
        End If
        If (strTemp = "6") Then
            ToBin = 6
        End If
        If (strTemp = "7") Then
            ToBin = 7
        End If
        If (strTemp = "8") Then
            ToBin = 8
        End If
        If (strTemp = "9") Then
            ToBin = 9
        End If
        If (strTemp = "a" Or strTemp = "A") Then
            ToBin = 10
        End If
        If (strTemp = "b" Or strTemp = "B") Then
            ToBin = 11
        End If
        If (strTemp = "c" Or strTemp = "C") Then
            ToBin = 12
        End If
        If (strTemp = "d" Or strTemp = "D") Then
            ToBin = 13
        End If
        If (strTemp = "e" Or strTemp = "E") Then
            ToBin = 14
        End If
        If (strTemp = "f" Or strTemp = "F") Then
            ToBin = 15
        End If
    End Function

    Private Sub lstDiPMPorts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDiPMPorts.SelectedIndexChanged
        Dim i As Long
        Dim Pattern As Long, Mask As Long, EnablePatternMatch As Long
        Dim Enable As Boolean, patt As Integer, msk As Integer, Start As Integer, Counter As Integer

        i = PMPorts(lstDiPMPorts.SelectedIndex + 1)

        ' The mask, pattern, enable flag and range come back through the arguments. The checkbox
        ' follows EnablePatternMatch, not the returned Boolean.
        Enable = AxAdvDIO1.GetDiPatternMatchSetting(i, msk, patt, EnablePatternMatch, Start, Counter)
        PortCount = Counter
        ' Kept in the field because the event handler numbers its scanned ports from it.
        PortStart = Start
        Pattern = patt
        Mask = msk

        ' Shown in hex so that ToByte can read it back on Set.
        txtMask.Text = Hex(Mask)
        txtPattern.Text = Hex(Pattern)
        txtPortStart.Text = PortStart
        txtPortCount.Text = PortCount

        If (EnablePatternMatch) Then
            chkEnable.Checked = True
        Else
            chkEnable.Checked = False
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetProperties()
    End Sub

    Private Sub axAdvDIO1_OnDiPatternMatch(ByVal sender As Object, ByVal e As AxAdvDIOLib._IAdvDIOEvents_OnDiPatternMatchEvent) Handles AxAdvDIO1.OnDiPatternMatch
        On Error GoTo L0

        Dim k As Long, i As Long, m As Long
        Dim Str As String
        Dim ScanIndex As ListViewItem

        ' Finds the list slot for the event's port. If no slot matches, k ends at 33.
        For k = 1 To 32
            If (PMPorts(k) = e.port) Then
                PatternCount(k) = PatternCount(k) + 1
                Exit For
            End If
        Next

        ' Every matching port is counted, but only the selected port's count and scan data are
        ' shown.
        If (lstDiPMPorts.SelectedIndex = k - 1) Then
            txtPatternCount.Text = PatternCount(k)
            If (e.scanCount <> 0) Then
                lstPortScan.Items.Clear()
                For i = 0 To e.scanCount - 1
                    ' Rows are numbered from the last loaded or set PortStart. For example, with
                    ' PortStart 2 and scanCount 3, the rows are Port02, Port03 and Port04.
                    m = PortStart + i
                    Str = Hex(e.data(i)) & " H"
                    ScanIndex = lstPortScan.Items.Add("Port" & Format(m, "00"))
                    ScanIndex.SubItems.Add(Hex(e.data(i)) & " H")
                Next
            End If
        End If
        Exit Sub
L0:
        ' Errors while handling an event are shown with the control's last error.
        txtErrCde.Text = AxAdvDIO1.LastErrorCode
        txtErrMsg.Text = AxAdvDIO1.LastErrorMessage

    End Sub
End Class
