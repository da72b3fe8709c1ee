' Drives a data acquisition control from a WinForms window: pick a device, set trigger, pacer,
' channel and rate options, record a run to a raw file, then turn that file into text and show it.
' The combo boxes filled at load are read back by index as enum values of the control, so their
' item order is what links screen and hardware settings. Each acquisition or conversion writes the
' text file next to the raw one and opens it in a modal display form, which is disposed after
' closing.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices

Public Class Form1

#Region "Member Variables"
    ''' <summary>
    ''' Replaced by a new instance before each display and disposed once the modal view closes.
    ''' </summary>
    Private formDisplay As New FormDisplay
    ''' <summary>
    ''' Swapped for a fresh dialog on each Set Range click, so it never carries state from a
    ''' previous showing.
    ''' </summary>
    Private formRange As New dlgGainRange
#End Region

#Region "Constructors and Destructor"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
#End Region

#Region "Main Function"
    ''' <summary>
    ''' The single-threaded apartment is needed for the hosted ActiveX control and the common file
    ''' dialogs.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub
#End Region

#Region "Private Methods"

    'user defined functions Handlers
    Private Sub btnSelectDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectDevice.Click
        Try
            'select the device and set the corresponding device properties
            axAIControl1.SelectDevice()
            ' Refreshes the labels from the control after selection so they show the device
            ' actually chosen.
            devNumber.Text = axAIControl1.DeviceNumber.ToString
            devName.Text = axAIControl1.DeviceName
            devResolution.Text = axAIControl1.Resolution.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSetRange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetRange.Click
        ' A device number of -1 means no device has been selected yet, so there is nothing to set
        ' a range on.
        If axAIControl1.DeviceNumber = -1 Then
            MessageBox.Show("Select Device First!")
            Return
        End If

        ' The old dialog is disposed and rebuilt so its initialisation reads the control's current
        ' device.
        formRange.Dispose()
        formRange = New dlgGainRange
        formRange.ShowInTaskbar = False
        formRange.frmGainRange_Init(axAIControl1)
        formRange.ShowDialog()
    End Sub

    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Dim ErrVal As Integer
        Dim strFileName As String
        Dim strViewFileName As String

        Try

            'get the ai settings
            ErrVal = Convert.ToInt32(dataCount.Text)
            ' Each cast relies on the combo items being added in the same order as the enum's
            ' values; an unselected box gives -1.
            axAIControl1.TraceTriggerMode = CType(triggerMode.SelectedIndex, PrineBex.TraceTriggerMode)
            axAIControl1.TraceTriggerEdge = CType(triggerEdge.SelectedIndex, PrineBex.TraceTriggerEdge)
            axAIControl1.TraceTriggerSource = CType(triggerSource.SelectedIndex, PrineBex.TraceTriggerSource)
            axAIControl1.DataPacerSource = CType(pacerSource.SelectedIndex, PrineBex.PacerSource)
            axAIControl1.TraceTriggerDelayTime = Convert.ToDouble(triggerDelayTime.Text)
            axAIControl1.TraceTriggerValue = Convert.ToDouble(triggerVoltage.Text)
            axAIControl1.ChannelScanStart = Convert.ToInt32(channelStart.Text)
            axAIControl1.ChannelScanCount = Convert.ToInt32(channelCount.Text)
            axAIControl1.DataSampleRate = Convert.ToInt32(sampleRate.Text)

            'set the properties for filed dialog
            Dim saveDialog As New SaveFileDialog
            saveDialog.FileName = "AIRawData.dat"
            saveDialog.Filter = "AI data file(*.dat)|*.dat|All Files(*.*)|*.*"
            saveDialog.DefaultExt = "dat"

            'show the filed dialog
            If saveDialog.ShowDialog() = DialogResult.OK Then
                strFileName = saveDialog.FileName

                'StartAcquireBulkData
                ErrVal = axAIControl1.AcquireBulkDataToFile(ErrVal, strFileName, 0, True)
                ' Read back from the control so the box shows the rate it now holds rather than
                ' the text typed.
                Me.sampleRate.Text = axAIControl1.DataSampleRate.ToString
                'Convert file
                strViewFileName = Path.ChangeExtension(strFileName, ".txt")
                ' The file's extension becomes ".txt", so AIRawData.dat gives AIRawData.txt.
                ' The format gives each value seven decimals and a tab, and a line feed is passed
                ' as the other separator.
                axAIControl1.ConvertDigitalFileToAnalog(strFileName, strViewFileName, "%9.7f" & ControlChars.Tab, ControlChars.Lf)

                'show  Diaplay form
                formDisplay = New FormDisplay
                formDisplay.ShowInTaskbar = False
                formDisplay.LoadFile(strViewFileName, RichTextBoxStreamType.PlainText)
                formDisplay.ShowDialog()
                formDisplay.Dispose()
                dataCount.Text = ErrVal.ToString
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Runs whatever step failed, including a bad typed value before any acquisition began.
            axAIControl1.StopAcquireBulkData(0)
        End Try
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click
        axAIControl1.StopAcquireBulkData(0)
    End Sub

    ''' <summary>
    ''' Converts an existing raw file without acquiring, using the same text format and display path
    ''' as Start.
    ''' </summary>
    Private Sub BtnConvertFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnConvertFile.Click
        Dim strFileName, strViewFileName As String
        'open dialog
        Dim OpenDialog As New OpenFileDialog
        OpenDialog.FileName = "AIRawData.dat"
        OpenDialog.Filter = "AI data file(*.dat)|*.dat|All Files(*.*)|*.*"
        OpenDialog.DefaultExt = "dat"

        'DisplayDialogBox
        If OpenDialog.ShowDialog() = DialogResult.OK Then
            strFileName = OpenDialog.FileName
            'Convert file
            strViewFileName = Path.ChangeExtension(strFileName, ".txt")
            Try
                axAIControl1.ConvertDigitalFileToAnalog(strFileName, strViewFileName, "%9.7f" & ControlChars.Tab, ControlChars.Lf)

                'show  Diaplay form
                formDisplay = New FormDisplay
                formDisplay.ShowInTaskbar = False
                formDisplay.LoadFile(strViewFileName, RichTextBoxStreamType.PlainText)
                formDisplay.ShowDialog()
                formDisplay.Dispose()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Disposing the main form given to Application.Run in Main closes the window and ends the
        ' program.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The lists must be filled before SetProperties, which selects items by index from the
    ''' control's enum values.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        triggerMode.Items.Add("None")
        triggerMode.Items.Add("Post")
        triggerMode.Items.Add("Delay")

        triggerEdge.Items.Add("Rising edge")
        triggerEdge.Items.Add("Falling edge")

        triggerSource.Items.Add("Digtal")
        triggerSource.Items.Add("AI or AI0")
        triggerSource.Items.Add("AI1")
        triggerSource.Items.Add("AI2")
        triggerSource.Items.Add("AI3")

        pacerSource.Items.Add("Internal")
        pacerSource.Items.Add("External or External clock 0")
        pacerSource.Items.Add("External clock 1")

        SetProperties()
    End Sub

    ' Helper method, disp the property value
    Private Sub SetProperties()
        devNumber.Text = axAIControl1.DeviceNumber.ToString
        devName.Text = axAIControl1.DeviceName
        devResolution.Text = axAIControl1.Resolution.ToString

        triggerMode.SelectedIndex = CInt(axAIControl1.TraceTriggerMode)
        triggerEdge.SelectedIndex = CInt(axAIControl1.TraceTriggerEdge)
        triggerSource.SelectedIndex = CInt(axAIControl1.TraceTriggerSource)
        pacerSource.SelectedIndex = CInt(axAIControl1.DataPacerSource)
        ' Narrowing to Single keeps the shown number shorter than the Double held by the control.
        triggerDelayTime.Text = CSng(axAIControl1.TraceTriggerDelayTime).ToString
        triggerVoltage.Text = CSng(axAIControl1.TraceTriggerValue).ToString
        sampleRate.Text = axAIControl1.DataSampleRate.ToString
        channelStart.Text = axAIControl1.ChannelScanStart.ToString
        channelCount.Text = axAIControl1.ChannelScanCount.ToString
    End Sub
#End Region
End Class
