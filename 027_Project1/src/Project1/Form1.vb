' Draws two random sine waves on one graph, each on its own Y axis with matching colors. The Load
' handler runs once to add the second plot and axis, link each plot to its axis and set the
' colors. Each button click then fills two 101-point arrays and passes them to those plots. A
' shared default instance gives access to the form without creating one explicitly.
Namespace Project1
Friend Class Form1
	Inherits System.Windows.Forms.Form
	
	
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			' When DefInstance is building the form, the flag makes this new object the default
			' instance.
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try 
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	Public Shared Property DefInstance() As Form1
		Get
			' The default is built on first access, and built again after the form has been
			' disposed.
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
	Shared m_vb6FormDefInstance As Form1
	Shared m_InitializingDefInstance As Boolean
#End Region 
	
	Dim plot0 As AdvGraphLib.IAdvPlot
	Dim plot1 As AdvGraphLib.IAdvPlot
	Const PI As Double = 3.1415926
	
	'-----------------------------------------------------------------
	'    Purpose:    Generate 2 random sine curves on different axes.
	'
	'   Parameter:   (in) none
	' Return Value:  (out) none
	'-----------------------------------------------------------------
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		
		' Seeds Rnd from the system timer so that each run gives different curves.
		Randomize()
		
		Dim phase1 As Object
		Dim phase2 As Object
		Dim amplitude1 As Object
		Dim amplitude2 As Double
		phase1 = Rnd() * PI
		phase2 = Rnd() * PI
		amplitude1 = Rnd() * 10
		amplitude2 = Rnd() * 10
		
		' Bounds 0 to 100 give 101 samples, and the angle runs from 0 to 2·PI, one full period.
		' For example, i = 50 gives PI plus the phase.
		Dim DataY1(100) As Object
		Dim DataY2(100) As Double
		Dim i As Short
		For i = 0 To 100
			DataY1(i) = amplitude1 * System.Math.Sin((i * 2) * PI / 100 + phase1)
			DataY2(i) = amplitude2 * System.Math.Sin((i * 2) * PI / 100 + phase2)
		Next i
		
		' Uses plot0 and plot1, which were assigned in Form1_Load.
		plot0.PlotY(DataY1)
		plot1.PlotY(DataY2)
		
	End Sub
	
	'-----------------------------------------------------------------
	'    Purpose:    Use two plots and assign different Y axis to each
	'
	'   Parameter:   (in) none
	' Return Value:  (out) none
	'-----------------------------------------------------------------
	Private Sub Form1_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim yaxis0, yaxis1 As AdvGraphLib.IAdvAxis
		Dim AxisColor1, AxisColor2 As Object
		
		yaxis0 = AdvGraph1.Axes.Item(1)
		' Adds a second axis so the second curve gets its own scale.
		yaxis1 = AdvGraph1.Axes.Add
		
		AxisColor1 = RGB(255, 0, 0)
		AxisColor2 = RGB(0, 255, 0)
		
		plot0 = AdvGraph1.Plots.Item(0)
		plot1 = AdvGraph1.Plots.Add
		
		AdvGraph1.Plots.Item(0).YAxis = yaxis0
		AdvGraph1.Plots.Item(1).YAxis = yaxis1
		
		' Each plot's line color matches its axis: green for plot0 and yaxis0, red for plot1 and
		' yaxis1.
		plot0.LineColor = AxisColor2
		plot1.LineColor = AxisColor1
		yaxis0.Ticks.MajorTicksColor = AxisColor2
		yaxis0.Ticks.MinorTicksColor = AxisColor2
		yaxis0.Labels.Color = AxisColor2
		
		yaxis1.Ticks.MajorTicksColor = AxisColor1
		yaxis1.Ticks.MinorTicksColor = AxisColor1
		yaxis1.Labels.Color = AxisColor1
		
		' Auto-scaling lets each axis fit its curve's random amplitude of up to 10.
		AdvGraph1.Axes.Item(0).AutoScale = True
		yaxis0.AutoScale = True
		yaxis1.AutoScale = True
		
	End Sub
End Class
End Namespace
