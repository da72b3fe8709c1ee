' Configures an analog-input control from the form's text boxes and combo boxes, captures bulk
' data to a chosen .dat file, and turns raw files into tab-separated text shown in a FormDisplay
' window. On load, the combo lists are filled and SetProperties copies the control's current
' settings into the fields. Start writes those fields back to the control and begins the capture.
' When the control raises OnTerminate, the file named in rawFileName is converted and displayed.
' Convert File does the same conversion for any file the user picks, and Set Range opens a
' gain-range dialog bound to the control once a device is chosen.
Imports PrineBex

Public Class Form1

    Public Sub New()
        MyBase.New()

        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

    End Sub

    ' The main entry point for the application.
    <STAThread()> Shared Sub Main()
        Application.Run(New Form1)
    End Sub

#Region " Global Variable and Constant Declaration "

    ''' <summary>
    ''' Replaced by a new window on each conversion, so earlier windows stay open on their own.
    ''' </summary>
    Dim formDisplay As FormDisplay
    ''' <summary>
    ''' Created when the form is built, so the first Set Range click has an object to dispose.
    ''' </summary>
    Dim formRange As New dlgGainRange
    ''' <summary>
    ''' Set only by Start's save dialog and read by OnTerminate to find the file to convert.
    ''' </summary>
    Dim rawFileName As String

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Reads every setting from the form, pushes it to the control, then starts a capture into the
    ''' chosen file.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Dim bufferSize As Integer

        Try
            ' All text fields are parsed before the save dialog, so bad input fails before a file
            ' is chosen. Parse errors also land in the Catch, which shows ex.Message for them and
            ' LastErrorMessage otherwise.
            bufferSize = Convert.ToInt32(dataCount.Text)

            'Set Advanced properties
            axAIControl1.TraceTriggerMode = CType(triggerMode.SelectedIndex, TraceTriggerMode)
            ' Each combo's SelectedIndex is cast straight to the enum, so the item order added in
            ' Form1_Load must match the enum values' order.
            axAIControl1.TraceTriggerEdge = CType(triggerEdge.SelectedIndex, TraceTriggerEdge)
            axAIControl1.TraceTriggerSource = CType(triggerSource.SelectedIndex, TraceTriggerSource)
            axAIControl1.DataPacerSource = CType(pacerSource.SelectedIndex, PacerSource)
            axAIControl1.TraceTriggerDelayTime = Convert.ToDouble(triggerDelayTime.Text)
            axAIControl1.TraceTriggerValue = Convert.ToDouble(triggerVoltage.Text)

            'Set General properties
            axAIControl1.ChannelScanStart = Convert.ToInt32(channelStart.Text)
            axAIControl1.ChannelScanCount = Convert.ToInt32(channelCount.Text)
            axAIControl1.DataSampleRate = Convert.ToInt32(sampleRate.Text)

            Dim fldlg As New SaveFileDialog
            fldlg.FileName = "AIRawData.dat"
            fldlg.Filter = "Advantech AI data File(*.dat)|*.dat|All Files(*.*)|*.*"
            fldlg.DefaultExt = "dat"
            If fldlg.ShowDialog = DialogResult.OK Then
                rawFileName = fldlg.FileName
                ' The count the call returns replaces the requested one and is written back to
                ' dataCount below.
                bufferSize = axAIControl1.AcquireBulkDataToFile(bufferSize, rawFileName, 0, False)
                ' The rate is read back from the control so the field shows the value the control
                ' holds after the capture starts.
                sampleRate.Text = axAIControl1.DataSampleRate.ToString()
                dataCount.Text = bufferSize.ToString()
            End If

        Catch ex As Exception
            If TypeOf ex Is FormatException Then
                MessageBox.Show(ex.Message)
            Else
                MessageBox.Show(axAIControl1.LastErrorMessage)
            End If
            ' Stops any capture left running after a failure; Stop uses the same call with the
            ' same argument.
            axAIControl1.StopAcquireBulkData(0)
        End Try
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        axAIControl1.StopAcquireBulkData(0)
    End Sub

    Private Sub BtnConvertFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConvertFile.Click
        ' A fresh window is made even if the dialog is cancelled.
        formDisplay = New FormDisplay

        Dim txtFileName As String
        Dim fldlg As New OpenFileDialog
        fldlg.FileName = "AIRawData.dat"
        fldlg.Filter = "AI data file(*.dat)|*.dat|All Files(*.*)|*.*"
        fldlg.DefaultExt = "dat"
        If fldlg.ShowDialog = DialogResult.OK Then
            Dim datFileName As String = fldlg.FileName
            txtFileName = System.IO.Path.ChangeExtension(datFileName, ".txt")
            'Converts from raw data(digital) to engineer data(analog)
            Try
                ' Each value is written with the "%9.7f" format followed by a tab, and each row
                ' ends with a line feed, so the output is tab-separated text.
                axAIControl1.ConvertDigitalFileToAnalog(datFileName, txtFileName, "%9.7f" & vbTab, vbLf)
                ' Loaded as plain text, since the converted file is not RTF.
                formDisplay.LoadFile(txtFileName, RichTextBoxStreamType.PlainText)
                formDisplay.Show()
            Catch ex As Exception
                MessageBox.Show(axAIControl1.LastErrorMessage)
            End Try
        End If

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Dispose()
    End Sub

    Private Sub btnSetRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetRange.Click
        ' A device number of -1 means no device has been selected yet.
        If axAIControl1.DeviceNumber = -1 Then
            MessageBox.Show("Select Device First!")
            Return
        End If

        ' The previous dialog is disposed and rebuilt so each opening starts from the control's
        ' current state.
        formRange.Dispose()
        formRange = New dlgGainRange
        formRange.ShowInTaskbar = False
        ' The dialog must be bound to the control before it is shown.
        formRange.frmGainRange_Init(axAIControl1)
        formRange.ShowDialog()
    End Sub

    Private Sub btnSelectDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDevice.Click
        'display info about selected device
        Try
            ' Opens the control's device picker; any failure shows the exception message.
            axAIControl1.SelectDevice()
            devNumber.Text = axAIControl1.DeviceNumber.ToString
            devName.Text = axAIControl1.DeviceName
            devResolution.Text = axAIControl1.Resolution.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call triggerMode.Items.Add("None")
        Call triggerMode.Items.Add("Post")
        Call triggerMode.Items.Add("Delay")
        Call triggerEdge.Items.Add("Rising edge")
        Call triggerEdge.Items.Add("Falling edge")
        Call triggerSource.Items.Add("Digtal")
        Call triggerSource.Items.Add("AI or AI0")
        Call triggerSource.Items.Add("AI1")
        Call triggerSource.Items.Add("AI2")
        Call triggerSource.Items.Add("AI3")
        Call pacerSource.Items.Add("Internal")
        Call pacerSource.Items.Add("External or External clock 0")
        Call pacerSource.Items.Add("External clock 1")

        ' Runs after the combo lists are filled, because setting SelectedIndex needs the items to
        ' exist.
        Call SetProperties()
    End Sub

    Private Sub SetProperties()
        devNumber.Text = axAIControl1.DeviceNumber.ToString
        devName.Text = axAIControl1.DeviceName
        devResolution.Text = axAIControl1.Resolution.ToString

        ' The enum values are used directly as indexes, the reverse of the casts in
        ' btnStart_Click.
        triggerMode.SelectedIndex = axAIControl1.TraceTriggerMode
        triggerEdge.SelectedIndex = axAIControl1.TraceTriggerEdge
        triggerSource.SelectedIndex = axAIControl1.TraceTriggerSource
        pacerSource.SelectedIndex = axAIControl1.DataPacerSource

        triggerDelayTime.Text = axAIControl1.TraceTriggerDelayTime.ToString
        triggerVoltage.Text = axAIControl1.TraceTriggerValue.ToString

        sampleRate.Text = axAIControl1.DataSampleRate.ToString
        channelStart.Text = axAIControl1.ChannelScanStart.ToString
        channelCount.Text = axAIControl1.ChannelScanCount.ToString
    End Sub
#End Region

#Region " AdvagnedIO Events "

    Private Sub axAIControl1_OnTerminate(ByVal sender As System.Object, ByVal e As AxPrineBex._ISelnoviaAIEvents_OnTerminateEvent) Handles axAIControl1.OnTerminate
        ' Runs when a capture ends. rawFileName holds the file picked in the last Start, and the
        ' text file goes beside it with its extension changed to ".txt", e.g. AIRawData.dat becomes
        ' AIRawData.txt.
        Dim txtFileName As String = System.IO.Path.ChangeExtension(rawFileName, ".txt")
        ' Unlike BtnConvertFile_Click, this conversion has no Try, so an error here is not caught
        ' in this handler.
        axAIControl1.ConvertDigitalFileToAnalog(rawFileName, txtFileName, "%9.7f" & vbTab, vbLf)
        formDisplay = New FormDisplay
        formDisplay.Show()
        formDisplay.LoadFile(txtFileName, RichTextBoxStreamType.PlainText)
    End Sub

#End Region

End Class
