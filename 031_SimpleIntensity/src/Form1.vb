' Plots a 256-point spiral on an intensity map and lets the user change how it is coloured and
' interpolated. Two buttons build the same kind of spiral: one passes separate X, Y and Z arrays,
' and the other passes a single 256-by-3 array that turns the opposite way. A combo box loads a
' colour table file, and a three-position slider switches interpolation. Form1_Load sets the
' defaults, and its combo selection fires the colour-table handler once at startup.
Partial Public Class Form1

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Const PI As Double = 3.1415926

	Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
		Dim colorfile As String
		colorfile = System.IO.Directory.GetCurrentDirectory()
        ' The path is built from the working directory, not the executable's folder. For example,
        ' C:\App with "Land" selected gives C:\App\ColorTable\Land.clr.
        colorfile = colorfile & "\ColorTable\" & Combo1.Text & ".clr"
        AdvIntensity1.Map.ColorTable.LoadFromFile(colorfile, 0)
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim Index, Radius As Object
		Dim Angle As Double
		Dim XCoords(255), YCoords(255), ZCoords(255) As Double
		Dim QtrCycles As Short = 4 '// Change this to modify the number of "QuarterCycles"

        For Index = 0 To 255
            Radius = Index
            ' With QtrCycles = 4, Index 255 gives an angle of 8π, which is four full turns. Radius
            ' equals Index, so the curve winds outward.
            Angle = (Index * PI * 2 * QtrCycles) / 255
            XCoords(Index) = Radius * Math.Cos(Angle)
            YCoords(Index) = Radius * Math.Sin(Angle)
            ' Z rises evenly from 0 to 255/128, about 1.99.
            ZCoords(Index) = Index / 128
        Next Index
        AdvIntensity1.MapXvsYvsZ(XCoords, YCoords, ZCoords)
    End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim Index, Radius As Object
		Dim Angle As Double
		Dim Coords(255, 2) As Double
		Dim QtrCycles As Short = 4

		Randomize() '// Initialize the random-number generator.
        For Index = 0 To 255
            Radius = Index
            ' The negative factor reverses the direction of rotation compared with Command1.
            Angle = (Index * PI * -2 * QtrCycles) / 255
            Coords(Index, 0) = Radius * Math.Cos(Angle)
            Coords(Index, 1) = Radius * Math.Sin(Angle)
            Coords(Index, 2) = Index / 128
        Next Index
        AdvIntensity1.MapXYZ(Coords)
    End Sub

	Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'// Ditch the Intepolation
        AdvIntensity1.Map.Interpolation = False
        AdvIntensity1.Axes.Item(0).AutoScale = True
        AdvIntensity1.Axes.Item(1).AutoScale = True

		'// Add the Combo1 stuff
		Combo1.Items.Clear()
		With Combo1
			.Items.Add("Waves")
			.Items.Add("Forest")
			.Items.Add("GrayScale")
			.Items.Add("Land")
			.Items.Add("Rainbow")
			.Items.Add("Zebra")
		End With
		' The items must be added before this line. Setting the index raises SelectedIndexChanged,
		' which loads GrayScale.clr.
		Combo1.SelectedIndex = 2


		'// Current Version of Scroll-Bar
        AxAdvSlider1.Axis.Labels.Left = False
        AxAdvSlider1.Axis.Discrete = True
        ' Three discrete positions, 0 to 2, match the three interpolation states in the
        ' PointerValueChanged handler.
        AxAdvSlider1.Axis.Maximum = 2
        AxAdvSlider1.Axis.Minimum = 0
        AxAdvSlider1.Axis.Ticks.DivisionType = ADVADJUSTERLib.AdvDivisionType.advNumeric
        AxAdvSlider1.Axis.Ticks.Major = 2
        AxAdvSlider1.Axis.Ticks.Minor = 0
	End Sub

	Private Sub AxAdvSlider1_PointerValueChanged(ByVal sender As Object, ByVal e As AxADVADJUSTERLib._IAdvSliderEvents_PointerValueChangedEvent) Handles AxAdvSlider1.PointerValueChanged
		If (AxAdvSlider1.Value = 0) Then
            AdvIntensity1.Map.Interpolation = False
        Else
            AdvIntensity1.Map.Interpolation = True
        End If

        ' Position 0 has no case, so it only turns interpolation off and leaves the last
        ' InterpolationType in place.
        Select Case CShort(AxAdvSlider1.Value)
            Case 1
                AdvIntensity1.Map.InterpolationType = AdvGraphLib.AdvMapInterpolationType.Spline
            Case 2
                AdvIntensity1.Map.InterpolationType = AdvGraphLib.AdvMapInterpolationType.InverseDistance
        End Select
    End Sub

End Class
