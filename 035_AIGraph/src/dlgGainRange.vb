' A dialog for viewing and changing the signal connection (single-ended or differential) and the
' voltage range of each channel on an AdvAI control. The control comes in through
' frmGainRange_Init, which must be called before the form loads, because Load reads AdvAI1. Load
' builds one list row per channel, and SetGainListView then fills the label, connection and range
' columns from the control. Selecting a row copies that channel's settings into the option buttons
' and bound boxes. Editing those, or pressing the all-same button, writes back to the control and
' refreshes the list. Errors show in a message box.
Option Strict Off
Option Explicit On
Namespace AIGraph
Friend Class dlgGainRange
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Applies the chosen connection and the typed bounds to every channel that has a list row,
	''' then refreshes the list, so it relies on Load having added one row per channel.
	''' </summary>
	Private Sub btnAllSame_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAllSame.Click
		Dim j As Integer
		Dim ErrorString As String
		On Error GoTo ShowError
		For j = 0 To lstViewGain.Items.Count - 1
			AdvAI1.ChannelNow = j
			If optDifferent.Checked = True Then
				AdvAI1.ChannelSignalConnection = 1
			Else
				AdvAI1.ChannelSignalConnection = 0
			End If
			' Non-numeric text makes CDbl raise an error that jumps to ShowError, leaving the
			' channels before j already changed.
			AdvAI1.SetValueRange(j, CDbl(txtLoBound.Text), CDbl(txtHiBound.Text))
		Next j
		SetGainListView()
		Exit Sub
ShowError: 
		ErrorString = Err.Description
		MsgBox(ErrorString)


	End Sub
	''' <summary>
	''' Rewrites columns 1 to 3 of the rows that already exist, so each row must already hold the
	''' three subitems that Load adds.
	''' </summary>
	Private Sub SetGainListView()

		Dim j As Integer
		Dim liVi As System.Windows.Forms.ListViewItem
		Dim hiV As Double
		Dim loV As Double
		Dim setting As Integer
		Dim chanNumber As Integer

		liVi = New System.Windows.Forms.ListViewItem
		' Starts at -1 so the first channel labelled gets 0. For example, channels 0 and 1
		' differential and channels 2 and 3 single-ended give Channel0, Channel0, Channel1,
		' Channel2.
		chanNumber = -1

		For j = 0 To AdvAI1.ChannelMaxNumber - 1
			AdvAI1.ChannelNow = j
			liVi = lstViewGain.Items(j)
			If AdvAI1.ChannelSignalConnection = 0 Then
				liVi.SubItems(2).text = "Single-Ended"
				chanNumber = chanNumber + 1
			Else
				liVi.SubItems(2).text = "Differential"
				' A differential channel shares one label with its neighbour, so only the even
				' index advances the number.
				If j Mod 2 = 0 Then
					chanNumber = chanNumber + 1
				End If
			End If
			liVi.SubItems(1).text = "Channel" & Convert.ToString(chanNumber)
			AdvAI1.GetValueRange(j, loV, hiV, setting)
			' Column 3 takes the control's DataValueRange text rather than formatting loV and hiV.
			liVi.SubItems(3).text = AdvAI1.DataValueRange
		Next j

	End Sub

	Private Sub lstViewGain_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstViewGain.SelectedIndexChanged
		Dim hiV As Double
		Dim loV As Double
		Dim setting As Integer
		Dim ErrorString As String

		hiV = CDbl(0)
		loV = CDbl(0)
		setting = 0

		On Error GoTo ShowError
		' The selection can be empty while one item is deselected before another is chosen; the
		' fields then stay as they are.
		If lstViewGain.SelectedIndices.Count <= 0 Then
			Exit Sub
		End If
		AdvAI1.ChannelNow = lstViewGain.SelectedIndices.Item(0)
		If AdvAI1.ChannelSignalConnection = 0 Then
			optDifferent.Checked = False
			optSingle.Checked = True
		Else
			optSingle.Checked = False
			optDifferent.Checked = True
		End If
		AdvAI1.GetValueRange(AdvAI1.ChannelNow, loV, hiV, setting)
		txtLoBound.Text = Convert.ToString(CSng(loV))
		txtHiBound.Text = Convert.ToString(CSng(hiV))

		Exit Sub
ShowError: 
		ErrorString = Err.Description
		MsgBox(ErrorString)

	End Sub
	Private Sub btnExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExit.Click
		Me.Close()
	End Sub
	Private Sub txtHiBound_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHiBound.Leave
		Dim ErrorString As String
		On Error GoTo ShowError
		' With no row selected, Item(0) raises an error that is caught and shown.
		AdvAI1.SetValueRange(lstViewGain.SelectedIndices.Item(0), Convert.ToDouble(txtLoBound.Text), Convert.ToDouble(txtHiBound.Text))
		SetGainListView()
		Exit Sub
ShowError: 
		ErrorString = Err.Description
		MsgBox(ErrorString)


	End Sub
	Private Sub txtLoBound_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLoBound.Leave
		Dim ErrorString As String
		On Error GoTo ShowError
		AdvAI1.SetValueRange(lstViewGain.SelectedIndices.Item(0), CDbl(txtLoBound.Text), CDbl(txtHiBound.Text))
		SetGainListView()
		Exit Sub
ShowError: 
		ErrorString = Err.Description
		MsgBox(ErrorString)


	End Sub
	''' <summary>
	''' Stores the control the dialog works on and always returns True.
	''' </summary>
	Public Function frmGainRange_Init(ByVal control As AxPrineBex.AxAdvAI) As Boolean

		AdvAI1 = control
		frmGainRange_Init = True

	End Function
	Private Sub dlgGainRange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim j As Integer
		Dim liVi As System.Windows.Forms.ListViewItem
		Dim hiV As Double
		Dim loV As Double
		Dim setting As Integer
		Dim ErrorString As String


		hiV = CDbl(0)
		loV = CDbl(0)
		setting = 0

		On Error GoTo ShowError
		lstViewGain.Items.Clear()
		For j = 0 To AdvAI1.ChannelMaxNumber - 1
			' Column 0 keeps the fixed channel index, while column 1 is renumbered later by
			' SetGainListView.
			liVi = lstViewGain.Items.Add("Channel" & Convert.ToString(j))
			liVi.SubItems.Add("Channel" & Convert.ToString(j))
			liVi.SubItems.Add("Single-Ended")
			AdvAI1.GetValueRange(j, loV, hiV, setting)
			' Bounds of -10 and 10 give the text "-10~10V".
			liVi.SubItems.Add(Convert.ToString(CSng(loV)) & "~" & Convert.ToString(CSng(hiV)) & "V")
		Next j
		SetGainListView()

		' Selecting row 0 raises SelectedIndexChanged, which fills the option buttons and bound
		' boxes; with no channels, Item(0) raises an error instead.
		lstViewGain.Items.Item(0).Focused = True
		lstViewGain.Items.Item(0).Selected = True

		Exit Sub
ShowError: 
		ErrorString = Err.Description
		MsgBox(ErrorString)


	End Sub
	Private Sub optSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSingle.Click
		Dim ErrorString As String
		On Error GoTo ShowError
		If lstViewGain.SelectedIndices.Count <= 0 Then
			Exit Sub
		End If
		AdvAI1.ChannelNow = lstViewGain.SelectedIndices.Item(0)
		If optSingle.Checked = True Then
			AdvAI1.ChannelSignalConnection = 0
		Else
			AdvAI1.ChannelSignalConnection = 1
		End If
		SetGainListView()
		Exit Sub
ShowError: 
		ErrorString = Err.Description
		MsgBox(ErrorString)


	End Sub
	Private Sub optDifferent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDifferent.Click
		Dim ErrorString As String
		On Error GoTo ShowError
		AdvAI1.ChannelNow = lstViewGain.SelectedIndices.Item(0)
		If optDifferent.Checked = True Then
			AdvAI1.ChannelSignalConnection = 1
		Else
			AdvAI1.ChannelSignalConnection = 0
		End If
		SetGainListView()
		Exit Sub
ShowError: 
		ErrorString = Err.Description
		MsgBox(ErrorString)
		' After an error, puts the option buttons back to single-ended if the current channel
		' still reports connection 0.
		If AdvAI1.ChannelSignalConnection = 0 Then
			optDifferent.Checked = False
			optSingle.Checked = True
		End If


	End Sub
End Class
End Namespace
