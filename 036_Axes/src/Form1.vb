' Plots a sine wave on a graph control and lets the user switch each of its two axes between
' automatic scaling and fixed limits. Each axis has a toggle control and two numeric editors. When
' the toggle is off, the editors set that axis's minimum and maximum and the graph is refreshed.
' When it is on, autoscale is enabled and the data is plotted again. The sample array is filled
' once on Load and reused for every later plot.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

#Region "Application Entry Point"
	<STAThread()> _
	Public Shared Sub Main()
		System.Windows.Forms.Application.Run(New Form1)
	End Sub
#End Region

    ''' <summary>
    ''' Holds 101 samples at indices 0 to 100, matching the fill loop in Form1_Load.
    ''' </summary>
    Dim arrData(100) As Double
    Const PI As Double = 3.1415926

    Private Sub AdvNumEdit1_ValueChanged(ByVal sender As Object, ByVal e As AxADVEDITLib._IAdvNumEditEvents_ValueChangedEvent) Handles AdvNumEdit1.ValueChanged
        ' Editor changes are ignored while autoscale is toggled on, so typing a limit cannot
        ' override it.
        If AdvBtnCtrl1.Value = False Then
            Dim dValue As Double
            dValue = AdvNumEdit1.Value
            AdvGraph1.Axes.Item(0).Minimum = dValue
            AdvGraph1.CtlRefresh()
        End If
    End Sub

    Private Sub AdvNumEdit2_ValueChanged(ByVal sender As Object, ByVal e As AxADVEDITLib._IAdvNumEditEvents_ValueChangedEvent) Handles AdvNumEdit2.ValueChanged
        If AdvBtnCtrl1.Value = False Then
            Dim dValue As Double
            dValue = AdvNumEdit2.Value
            AdvGraph1.Axes.Item(0).Maximum = dValue
            AdvGraph1.CtlRefresh()
        End If
    End Sub

    Private Sub AdvNumEdit3_ValueChanged(ByVal sender As Object, ByVal e As AxADVEDITLib._IAdvNumEditEvents_ValueChangedEvent) Handles AdvNumEdit3.ValueChanged
        If AdvBtnCtrl2.Value = False Then
            Dim dValue As Double
            dValue = AdvNumEdit3.Value
            AdvGraph1.Axes.Item(1).Minimum = dValue
            AdvGraph1.CtlRefresh()
        End If
    End Sub

    Private Sub AdvNumEdit4_ValueChanged(ByVal sender As Object, ByVal e As AxADVEDITLib._IAdvNumEditEvents_ValueChangedEvent) Handles AdvNumEdit4.ValueChanged
        If AdvBtnCtrl2.Value = False Then
            Dim dValue As Double
            dValue = AdvNumEdit4.Value
            AdvGraph1.Axes.Item(1).Maximum = dValue
            AdvGraph1.CtlRefresh()
        End If
    End Sub

    Private Sub AdvBtnCtrl1_ValueChanged(ByVal sender As Object, ByVal e As AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent) Handles AdvBtnCtrl1.ValueChanged
        ' Switching autoscale off applies both stored editor limits at once, because edits made
        ' while it was on were not applied.
        If AdvBtnCtrl1.Value = False Then
            Dim oMin As Object = AdvNumEdit1.Value
            Dim dMax As Double = AdvNumEdit2.Value
            With AdvGraph1.Axes.Item(0)
                .Minimum = oMin
                .Maximum = dMax
            End With
            AdvGraph1.CtlRefresh()
        Else
            ' The data is plotted again after autoscale is enabled, so the axis range comes from
            ' the data rather than the old fixed limits.
            AdvGraph1.Axes.Item(0).AutoScale = True
            AdvGraph1.Plots.Item(0).PlotY(arrData)
        End If
    End Sub

    Private Sub AdvBtnCtrl2_ValueChanged(ByVal sender As Object, ByVal e As AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent) Handles AdvBtnCtrl2.ValueChanged
        If AdvBtnCtrl2.Value = False Then
            Dim oMin As Object = AdvNumEdit3.Value
            Dim dMax As Double = AdvNumEdit4.Value
            With AdvGraph1.Axes.Item(1)
                .Minimum = oMin
                .Maximum = dMax
            End With
            AdvGraph1.CtlRefresh()
        Else
            AdvGraph1.Axes.Item(1).AutoScale = True
            AdvGraph1.Plots.Item(0).PlotY(arrData)
        End If
    End Sub

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Both axes start in autoscale, so the first plot fits the data whatever values the
        ' editors hold.
        AdvGraph1.Axes.Item(0).AutoScale = True
        AdvGraph1.Axes.Item(1).AutoScale = True
        Dim i As Int16
        For i = 0 To 100
            ' The argument spans 0 to 10·PI, giving five full cycles; adding 1 and scaling by 5
            ' maps sine's -1..1 onto 0..10, so i = 5 gives (1 + 1) * 5 = 10.
            arrData(i) = (Math.Sin(i * PI * 10 / 100) + 1) * 5
        Next
        AdvGraph1.Plots.Item(0).PlotY(arrData)
    End Sub
End Class
