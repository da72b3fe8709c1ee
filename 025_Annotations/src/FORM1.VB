Friend Class Form1
	Inherits System.Windows.Forms.Form
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As Form1
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As Form1
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Form1
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As Form1)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 
	
	<STAThread()> Public Shared Sub Main()
		Application.Run(New Form1())
	End Sub
	
	Dim arrData(100) As Double
	Dim AnnotationMin As AdvGraphLib.IAdvAnnotation
	Dim AnnotationMax As AdvGraphLib.IAdvAnnotation
	
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		
		
		Dim j As Short
		Dim lPosMinMax As Short
		Dim dMIN, dMax As Double
		Dim Minrn As Short
		Dim dMean As Double
		Dim dScale As Double
		
		dScale = AdvKnob1.Value
		If dScale = 0 Then
			dScale = 1
		End If
		dMIN = (-1 * dScale) - 5
		dMax = (dScale) + 5
		
		Randomize()
		
		For j = 1 To 100
			arrData(j) = Rnd * dScale
			dMean = dMean + arrData(j)
			If arrData(j) > dMIN Then
				dMIN = arrData(j)
				lPosMinMax = j
			End If
			If arrData(j) < dMax Then
				dMax = arrData(j)
				Minrn = j
			End If
		Next 
		
		AdvGraph1.Plots.Item(0).PlotY(arrData)
		
		dMean = dMean / 100
		AnnotationMin.pointIndex = Minrn 'Set the annotation's point index to move it
		AnnotationMax.pointIndex = lPosMinMax
		
		AnnotationMin.CaptionRelativeX = 75 - (AnnotationMin.XPosition * 2) 'Change the annotations caption relative x so it doesn't overlap anything
		AnnotationMax.CaptionRelativeX = 25 - (AnnotationMax.XPosition * 2)
		AnnotationMin.CaptionRelativeY = -40
		AnnotationMax.CaptionRelativeY = 40
		AnnotationMin.Visible = True
		AnnotationMax.Visible = True
		
		AdvLED1.Value = dMean
	End Sub
	
	
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        AdvGraph1.TrackMode = AdvGraphLib.AdvGraphTrackMode.advTrackModeAllEvents 'Set track mode to data points
        AnnotationMin = AdvGraph1.Annotations.Add 'Add a new annotation and set the defaults
        AnnotationMin.Plot = AdvGraph1.Plots.Item(0)
        AnnotationMin.SnapMode = AdvGraphLib.AdvCursorSnapMode.advSnapAnchoredToPoint
        AnnotationMin.Caption = "Minimum" 'Set caption
        AnnotationMin.Visible = False 'Hide the annotation

        AnnotationMax = AdvGraph1.Annotations.Add
        AnnotationMax.Plot = AdvGraph1.Plots.Item(0)
        AnnotationMax.SnapMode = AdvGraphLib.AdvCursorSnapMode.advSnapAnchoredToPoint
        AnnotationMax.Caption = "Maximum" 'Set caption
        AnnotationMax.Visible = False 'Hide the annotation

        AdvGraph1.Axes.Item(0).AutoScale = True 'Turn on auto scale for the Y axis
		
	End Sub

End Class
