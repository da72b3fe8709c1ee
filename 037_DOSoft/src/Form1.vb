' Drives a device's digital outputs through the AxAdvDIO1 control. On load, and after a device is
' picked, it reads the device number, name and output channel count, and fills the channel list.
' Single channels are written with 0 or 1 and read back through the list's selected index. Ranges
' of ports are written from a hex string and read back into one. Handlers share bResult, PortStart
' and PortCount, and most error paths copy the control's last error code and message into the
' error boxes.
Option Explicit On 
Imports System
Partial Public Class Form1
    Private bResult As Boolean
    Dim DoChannelCount As Long
    ''' <summary>
    ''' PortStart and PortCount are reloaded from the text boxes on each port write or read, so they
    ''' hold the values of the last port action.
    ''' </summary>
    Dim PortStart As Long
    Dim PortCount As Long

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Channel names follow their index, so 12 channels give Chan00 to Chan11. With no channels the
    ''' list stays empty and nothing is selected.
    ''' </summary>
    Private Sub GetProperties()
        txtDevNum.Text = AxAdvDIO1.DeviceNumber
        txtDevName.Text = AxAdvDIO1.DeviceName
        DoChannelCount = AxAdvDIO1.DoChannelCount
        cmbDoChannels.Items.Clear()
        Dim i As Integer
        For i = 0 To DoChannelCount - 1
            cmbDoChannels.Items.Add("Chan" & Format(i, "00"))
        Next
        If cmbDoChannels.Items.Count > 0 Then
            cmbDoChannels.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSelDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelDev.Click
        ' A runtime error shows Err.Description joined with the control's last error message.
        On Error GoTo inputError
        bResult = AxAdvDIO1.SelectDevice()
        If bResult = True Then
            GetProperties()
        Else
            txtErrCde.Text = AxAdvDIO1.LastErrorCode
            txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        End If
        Exit Sub
inputError:
        MsgBox(Err.Description & AxAdvDIO1.LastErrorMessage)

    End Sub

    Private Sub btnWriteDoChan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteDoChan.Click
        On Error GoTo errhandle
        If txtOutChanValue.Text = "" Then
            txtErrMsg.Text = "Parameter is Error"
            Exit Sub
        End If
        ' Convert.ToChar takes a one-character string, so any longer input raises an error and
        ' goes to errhandle instead of this check.
        If (Convert.ToChar(txtOutChanValue.Text) >= "0" _
                        And Convert.ToChar(txtOutChanValue.Text) <= "9") Then
            ' Only the digits 0 and 1 pass; any other digit is rejected as a parameter error.
            If CType(txtOutChanValue.Text, Long) = 0 Or (CType(txtOutChanValue.Text, Long) = 1) Then
                Dim chanNum As Long
                Dim outData As Long
                ' The combo index is used as the channel number, which matches the ChanNN order
                ' built in GetProperties.
                chanNum = cmbDoChannels.SelectedIndex
                outData = (CType(txtOutChanValue.Text, Long))
                bResult = AxAdvDIO1.WriteDoChannel(outData, chanNum)
                If bResult = False Then
                    txtErrCde.Text = AxAdvDIO1.LastErrorCode
                    txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
                End If
            Else
                txtErrMsg.Text = "Parameter is Error"
            End If
        Else
            txtErrMsg.Text = "Parameter is Error"
        End If
        Exit Sub

errhandle:
        txtErrCde.Text = AxAdvDIO1.LastErrorCode
        txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
    End Sub

    Private Sub btnReadDoChan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadDoChan.Click
        On Error GoTo errhandle
        Dim chanNum As Long
        Dim chanStatus As Long
        chanNum = cmbDoChannels.SelectedIndex
        chanStatus = AxAdvDIO1.ReadDoChannel(chanNum)
        txtReadbackDoChan.Text = chanStatus
        Exit Sub

errhandle:
        txtErrCde.Text = AxAdvDIO1.LastErrorCode
        txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        MsgBox(Err.Description)

    End Sub

    Private Sub btnWriteDoPorts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteDoPorts.Click
        On Error GoTo errhandle
        ' DoData(128) holds 129 bytes; byte i goes to port PortStart + i.
        Dim DoData(128) As Byte
        Dim tatemp As String
        Dim i As Long
        Dim j As Long
        Dim tempStr As String
        Dim tatempLen As Long
        tempStr = txtDoPortsOutput.Text
        tatempLen = Len(tempStr)
        j = 1
        If txtDoPortsOutput.Text = "" Or txtStartPort.Text = "" Or txtPortCount.Text = "" Then
            txtErrMsg.Text = "Parameters is Error!"
            Exit Sub
        Else
            PortStart = CType(txtStartPort.Text, Long)
            PortCount = CType(txtPortCount.Text, Long)
            ' Any character outside 0-9, a-f or A-F sets j to 0, and the whole string is then
            ' rejected.
            For i = 0 To tatempLen - 1
                tatemp = tempStr.Substring(CInt(i), 1)
                If (tatemp >= "0" And tatemp <= "9" Or tatemp >= "a" And tatemp <= "f" Or tatemp >= "A" And tatemp <= "F") Then
                Else
                    j = 0
                End If
            Next

            If j <> 0 Then
                ' Digits are handled in pairs, so an odd length gets a leading zero, e.g. "ABC"
                ' becomes "0ABC".
                If tatempLen Mod 2 <> 0 Then
                    tempStr = "0" + tempStr
                    tatempLen = tatempLen + 1
                End If

                ' Pads with leading zeros to two digits per port, e.g. "0ABC" with PortCount 3
                ' becomes "000ABC". Longer input keeps only its rightmost digits, e.g. "123456"
                ' with PortCount 2 becomes "3456", and the trimmed text is shown back in the box.
                If tatempLen < (PortCount * 2) Then
                    For i = (PortCount * 2 - tatempLen) To 1 Step -1
                        tempStr = "0" + tempStr
                    Next i
                ElseIf tatempLen > (PortCount * 2) Then
                    tempStr = tempStr.Substring(CInt(tatempLen - PortCount * 2), CInt(PortCount * 2))
                    txtErrMsg.Text = "Too much data for selected DO ports. Data optimized"
                    txtDoPortsOutput.Text = tempStr
                End If
                tatempLen = PortCount * 2

                ' Pairs are taken from the right, so "000ABC" gives DoData(0)=&HBC, DoData(1)=&H0A
                ' and DoData(2)=&H00. The rightmost pair goes to the start port.
                For i = 0 To PortCount - 1
                    tatempLen = tatempLen - 2
                    tatemp = tempStr.Substring(CInt(tatempLen))
                    tempStr = tempStr.Substring(0, CInt(tatempLen))
                    DoData(i) = ToByte(tatemp)
                Next

                Dim tmp As Object
                ' The byte array is handed to WriteDoPorts through an Object variable.
                tmp = DoData
                bResult = AxAdvDIO1.WriteDoPorts(tmp, PortStart, PortCount)
                If bResult = False Then
                    txtErrCde.Text = AxAdvDIO1.LastErrorCode
                    txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
                End If

            Else
                txtErrMsg.Text = "Parameters is Error!"
            End If
        End If
        Exit Sub

errhandle:
        txtErrCde.Text = AxAdvDIO1.LastErrorCode
        txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Combines a high and a low hex digit, e.g. "BC" gives 11*16+12 = 188. An empty string gives
    ''' 0.
    ''' </summary>
    Private Function ToByte(ByVal StrTemp As String) As Byte
        Dim bintemp(2) As Byte

        If StrTemp = "" Then
            ToByte = 0
            Exit Function
        End If
        bintemp(1) = ToBin(StrTemp.Substring(0, 1)) * 16
        bintemp(2) = ToBin(StrTemp.Substring(1))
        ToByte = bintemp(1) + bintemp(2)
    End Function

    ''' <summary>
    ''' "0", and any string not matched below, leaves the result at a Byte's default of 0.
    ''' </summary>
    Private Function ToBin(ByVal StrTemp As String) As Byte
        If StrTemp = "1" Then ToBin = 1
        If StrTemp = "2" Then ToBin = 2
        If StrTemp = "3" Then ToBin = 3
        If StrTemp = "4" Then ToBin = 4
        If StrTemp = "5" Then ToBin = 5
        If StrTemp = "6" Then ToBin = 6
        If StrTemp = "7" Then ToBin = 7
        If StrTemp = "8" Then ToBin = 8
        If StrTemp = "9" Then ToBin = 9
        If StrTemp = "a" Or StrTemp = "A" Then ToBin = 10
        If StrTemp = "b" Or StrTemp = "B" Then ToBin = 11
        If StrTemp = "c" Or StrTemp = "C" Then ToBin = 12
        If StrTemp = "d" Or StrTemp = "D" Then ToBin = 13
        If StrTemp = "e" Or StrTemp = "E" Then ToBin = 14
        If StrTemp = "f" Or StrTemp = "F" Then ToBin = 15
    End Function

    Private Sub btnReadBackPorts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadBackPorts.Click
        On Error GoTo errhandle
        Dim doDataBuff As Object
        Dim i As Integer
        Dim tempStr As String
        If txtStartPort.Text = "" Or txtPortCount.Text = "" Then
            txtErrMsg.Text = "Parameter is Error"
        Else
            PortStart = CType(txtStartPort.Text, Long)
            PortCount = CType(txtPortCount.Text, Long)
            bResult = AxAdvDIO1.ReadDoPorts(doDataBuff, CInt(PortStart), CInt(PortCount))
            tempStr = ""
            ' Builds the string from the last port down to the first, mirroring the write order:
            ' bytes &HBC, &H0A and &H00 give "000ABC". PadLeft turns Hex's "A" into "0A".
            For i = CInt(PortCount - 1) To 0 Step -1
                tempStr = tempStr + Hex(doDataBuff(i)).PadLeft(2, "0"c)
            Next
            txtReadBackPorts.Text = tempStr
        End If
        Exit Sub

errhandle:
        txtErrCde.Text = AxAdvDIO1.LastErrorCode
        txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        MsgBox(Err.Description)

    End Sub

    ''' <summary>
    ''' Fills the fields from whichever device the control holds when the form opens.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetProperties()
    End Sub
End Class
