Public Class Debug
	Private Structure RouteDublettes ' This helpful structure helps us to determine dublette sets of lines.
		Dim First As Integer
		Dim Second As Integer
	End Structure

	Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
		txtDebugReport.Text = ""
		lblProblems.Visible = False
		lblValid.Visible = False
		picDebugging.Visible = True
		' The button stays disabled until the report is written, so no second run can start
		' meanwhile.
		Button1.Enabled = False

		' The check runs on the 1300 ms timer tick, so the busy picture is visible before the work
		' starts.
		Timer1.Start()

	End Sub

	Private Sub Debug_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		txtDebugReport.Text = ""
		lblProblems.Visible = False
		lblValid.Visible = False
	End Sub

	''' <summary>
	''' Stopping first makes each button press run the check exactly once.
	''' </summary>
	Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
		Timer1.Stop()
		' Numbers each report entry and picks the summary text.
		Dim terr As Integer = 0

		Dim report As String = ""
		Dim line As String = "------------------------------------"

		txtDebugReport.Text = ""

		' Let's create the report heading
		report = report & "Debug Report - " & DateTime.Now.Day & "/" & DateTime.Now.Month & "/" & DateTime.Now.Year & ", " & DateTime.Now.Hour & ":" & DateTime.Now.Minute & ":" & DateTime.Now.Second & vbCrLf & vbCrLf
		report = report & "DETECTED PROBLEMS:" & vbCrLf & line & vbCrLf


		If Form1.txtName.Text.Length < 1 Then ' Depot name validation
			terr = terr + 1
			report = report & terr & ") Depot name missing." & vbCrLf & line & vbCrLf
		End If

		If Form1.cboServiceTrip.SelectedItem = "" Then ' service trip validation
			terr = terr + 1
			report = report & terr & ") No valid service trip defined." & vbCrLf & line & vbCrLf
		End If


		For i As Integer = 0 To Form1.Termini.Count - 1 ' Ok, Termini! Make sure that the termini have proper names (we can't check any IBIS-Code for correctness)!

			' The editor's placeholder name counts as unnamed.
			If Form1.Termini(i).Name = "" Or Form1.Termini(i).Name = "<New Terminus>" Then
				terr = terr + 1
				report = report & terr & ") Terminus no. " & (i + 1) & ": No bus stop name defined." & vbCrLf & line & vbCrLf
			End If

			' This test is independent, so one terminus can give two problems.
			If Form1.Termini(i).IBISCode.Length < 1 Then
				terr = terr + 1
				report = report & terr & ") Terminus """ & Form1.Termini(i).Name & """: No IBIS-Code defined." & vbCrLf & line & vbCrLf
			End If

		Next

		For i As Integer = 0 To Form1.BusStops.Count - 1 ' Now bus stops. Make sure that bus stops have proper names!

			If Form1.BusStops(i).BusStop = "" Or Form1.BusStops(i).BusStop = "<New Bus Stop>" Then
				terr = terr + 1
				report = report & terr & ") Bus Stop no. " & (i + 1) & ": No bus stop name defined." & vbCrLf & line & vbCrLf
			End If

		Next

		' Lastly, routes need specific attention...

		Dim RouteDubl As New List(Of RouteDublettes)

		For i As Integer = 0 To Form1.Routes.Count - 1
			If Form1.Routes(i).Line.Length < 1 Then
				terr = terr + 1
				report = report & terr & ") Route no. " & (i + 1) & ": No line defined." & vbCrLf & line & vbCrLf
			End If

			' Only the length is tested, so "7" and "123" are reported.
			If Form1.Routes(i).RouteNumber.Length <> 2 Then
				terr = terr + 1
				report = report & terr & ") Route no. " & (i + 1) & ": Invalid route. The route code must have 2 digits." & vbCrLf & line & vbCrLf
			End If

			If Form1.Routes(i).DestinationCode.Length < 1 Then
				terr = terr + 1
				report = report & terr & ") Route no. " & (i + 1) & ": No terminus display defined." & vbCrLf & line & vbCrLf
			End If

			'Now let's check for route dublettes.

			For j As Integer = 0 To Form1.Routes.Count - 1
				If j <> i Then ' To avoid that you check the selected route with itself, of course.
					' Every unordered pair is met twice, as (i, j) and (j, i). Only the first,
					' with i below j, is reported, so three routes sharing one code give three
					' reports.
					If Form1.Routes(i).Line & Form1.Routes(i).RouteNumber = Form1.Routes(j).Line & Form1.Routes(j).RouteNumber Then ' We found 2 routes on the same route, and we need to validate all kinds of direction.
						Dim alreadyReported As Boolean = False
						For Each item As RouteDublettes In RouteDubl
							If (item.First = i And item.Second = j) Or (item.First = j And item.Second = i) Then ' We already found that this dublette was found.
								alreadyReported = True
								Exit For
							End If
						Next

						If Not alreadyReported Then ' If it's not true, we found a dublette. So report it!
							Dim DublTemp As RouteDublettes
							DublTemp.First = i
							DublTemp.Second = j
							' Stored pairs are the only guard against reporting a pair again from
							' the other side; the list scan makes the whole check quadratic in the
							' route count.
							RouteDubl.Add(DublTemp) ' Save this data so that we don't report it a second time (as j there's i - it's from both directions!).
							terr = terr + 1
							report = report & terr & ") Route no. " & (i + 1) & " has the same route code like route no. " & (j + 1) & " on the same line." & vbCrLf & line & vbCrLf
						End If
					End If
				End If
			Next
		Next

		picDebugging.Visible = False

		If terr < 1 Then ' Valid file? Congratulations!
			lblProblems.Visible = False
			lblValid.Visible = True
			report = report & vbCrLf & vbCrLf & line & vbCrLf & "NO PROBLEMS FOUND"
		Else
			lblValid.Visible = False

			If terr = 1 Then
				lblProblems.Text = "        " & terr & " problem detected."
				report = report & vbCrLf & vbCrLf & line & vbCrLf & terr & " PROBLEM"
			Else
				lblProblems.Text = "        " & terr & " problems detected."
				report = report & vbCrLf & vbCrLf & line & vbCrLf & terr & " PROBLEMS"
			End If

			lblProblems.Visible = True
		End If


		txtDebugReport.Text = report ' Let's print
		Button1.Enabled = True

	End Sub
End Class
