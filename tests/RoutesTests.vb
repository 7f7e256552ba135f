Imports System.Linq

''' <summary>The Routes tab, worked as the user works it.</summary>
Public Class RoutesTests

    ''' <summary>
    ''' The route's stops are joined with commas in list order, so one string compares the whole
    ''' sequence at once.
    ''' </summary>
    Private Shared Function Stops(ByVal main As Form1) As String
        Return String.Join(",", main.listRouteStops.Items.Cast(Of String)())
    End Function

    <Fact>
    Public Sub ARouteBuiltOnTheTabSavesAsATripAndOpensAgain()
        Dim depot As String = ""
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.OpenDepot()
                   depot = main.HOFPath
                   main.TabControl1.SelectedTab = main.TabPage4
                   Assert.False(main.grpRouteEdit.Enabled)

                   main.cmdRouteAdd.PerformClick()
                   ' The depot holds one route, so the added route goes to index 1 and becomes the
                   ' selection, which enables the editing group.
                   Assert.Equal(1, main.listRoutes.SelectedIndex)
                   Assert.True(main.grpRouteEdit.Enabled And main.cmdRouteRemove.Enabled)
                   main.txtLine.Text = "12"
                   ' Line and route numbers take effect only when their box loses focus, so that
                   ' event is raised after typing.
                   Ui.Raise(main.txtLine, "OnLostFocus", EventArgs.Empty)
                   main.txtRoute.Text = "03"
                   Ui.Raise(main.txtRoute, "OnLostFocus", EventArgs.Empty)
                   main.cboRouteTerminus.SelectedIndex = 0
                   ' Choosing the first terminus, Depot, gives the route the destination code 000.
                   Assert.Equal("000", main.Routes(1).DestinationCode)

                   main.listAvStops.SelectedIndex = 2
                   main.cmdAddStopToRoute.PerformClick()
                   main.listAvStops.SelectedIndex = 0
                   ' Pressing Return in the list of available stops adds the selected stop, just
                   ' as the button does.
                   Ui.Raise(main.listAvStops, "OnKeyDown", New KeyEventArgs(Keys.Return))
                   main.listAvStops.SelectedIndex = 1
                   main.cmdAddStopToRoute.PerformClick()
                   ' The available stops run Alpha, Beta, Gamma, so picking indexes 2, 0 and 1
                   ' builds Gamma, Alpha, Beta.
                   Assert.Equal("Gamma,Alpha,Beta", Stops(main))

                   main.listRouteStops.SelectedIndex = 2
                   ' The last entry cannot move down, so its Down button is disabled.
                   Assert.False(main.cmdRouteStopDown.Enabled)
                   main.cmdRouteStopUp.PerformClick()
                   Assert.Equal("Gamma,Beta,Alpha", Stops(main))
                   Assert.Equal(1, main.listRouteStops.SelectedIndex)
                   main.cmdRouteStopDown.PerformClick()
                   main.cmdRouteStopUp.PerformClick()
                   main.listRouteStops.SelectedIndex = 0
                   Assert.False(main.cmdRouteStopUp.Enabled)
                   ' With Gamma removed, the route's title is rebuilt from its first and last
                   ' stops: Beta >> Alpha.
                   main.cmdRouteStopRemove.PerformClick()
                   Assert.Equal("Beta,Alpha", Stops(main))
                   Assert.Equal("Line 12, Route 03: Beta >> Alpha", main.listRoutes.Items(1))

                   ' A third route comes and goes again.
                   main.cmdRouteAdd.PerformClick()
                   ' Removing the selected route clears the edit fields and disables the group
                   ' until another route is chosen.
                   main.cmdRouteRemove.PerformClick()
                   Assert.Equal(2, main.Routes.Count)
                   Assert.False(main.grpRouteEdit.Enabled)
                   Assert.Equal("", main.txtLine.Text)

                   main.mnuSave.PerformClick()
                   Ui.NewMainForm()
                   Ui.OpenFile(depot)
                   main = Ui.MainForm()
                   main.TabControl1.SelectedTab = main.TabPage4
                   main.listRoutes.SelectedIndex = 1
                   Assert.Equal("12|03|Depot|Beta,Alpha", main.txtLine.Text & "|" & main.txtRoute.Text & "|" & main.cboRouteTerminus.Text & "|" & Stops(main))
                   Assert.False(main.ChangedSinceSaving)
               End Sub)
        Assert.Contains("Line 12, Route 03: Beta >> Alpha" & vbCrLf & "-", File.ReadAllText(depot))
        ' In the saved trip, the line and route numbers are joined into 1203 and the stop names
        ' are upper-cased. The stop list is written as its count followed by one name per line.
        Assert.Contains("[infosystem_trip]" & vbCrLf & "1203" & vbCrLf & "BETA >> ALPHA" & vbCrLf & "000" & vbCrLf & "XXX" & vbCrLf & vbCrLf &
                        "[infosystem_busstop_list]" & vbCrLf & "2" & vbCrLf & "Beta" & vbCrLf & "Alpha" & vbCrLf, File.ReadAllText(depot))
    End Sub
End Class
