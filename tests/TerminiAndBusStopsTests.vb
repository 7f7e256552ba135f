Imports System.Linq

''' <summary>The Termini and Bus Stops tabs, worked as the user works them.</summary>
Public Class TerminiAndBusStopsTests

    ''' <summary>
    ''' The termini's names and the list box's items are separated by "|", so a single assert checks
    ''' that both stay in the same order.
    ''' </summary>
    Private Shared Function Names(ByVal main As Form1) As String
        Return String.Join(",", main.Termini.Select(Function(t) t.Name)) & "|" & String.Join(",", main.listTermini.Items.Cast(Of String)())
    End Function

    <Fact>
    Public Sub TerminiAreAddedRenamedMovedAndRemoved()
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.OpenDepot()
                   main.TabControl1.SelectedTab = main.TabPage2
                   ' The depot holds Depot and Main Station, so the new terminus goes to index 2
                   ' and becomes the selection.
                   main.Button1.PerformClick()
                   Dim added As Terminus = main.Termini(2)
                   Assert.Equal("<New Terminus>||False", added.Name & "|" & added.IBISCode & "|" & added.AllExit)
                   For i As Integer = 0 To main.ReferenceTerminusList.Count - 1
                       ' Each string of the new terminus is its own object and not the template's,
                       ' so editing its value leaves the reference list unchanged.
                       Assert.NotSame(main.ReferenceTerminusList(i), added.StringList(i))
                       ' Each string copies the template's property, maximum length and font
                       ' variant, and starts with an empty value.
                       Assert.Equal(main.ReferenceTerminusList(i).StringProperty & main.ReferenceTerminusList(i).MaxChar & main.ReferenceTerminusList(i).FontVariant,
                                    added.StringList(i).StringProperty & added.StringList(i).MaxChar & added.StringList(i).FontVariant)
                       Assert.Equal("", added.StringList(i).Value)
                   Next
                   Assert.Equal(2, main.listTermini.SelectedIndex)
                   Assert.True(main.lblSaveChangings.Visible)

                   main.txtTerminusName.Text = "Airport"
                   ' The name takes effect when its box loses focus, and it updates both the
                   ' Termini list and the list box.
                   Ui.Raise(main.txtTerminusName, "OnLostFocus", EventArgs.Empty)
                   Assert.Equal("Depot,Main Station,Airport|Depot,Main Station,Airport", Names(main))

                   main.txtTerminusIBISCode.Text = "456"
                   Ui.Raise(main.txtTerminusIBISCode, "OnLostFocus", EventArgs.Empty)
                   ' Unlike the text boxes, the check box changes the terminus at once, with no
                   ' focus event needed.
                   main.checkTerminusAllExit.Checked = True
                   Assert.Equal("456|True", added.IBISCode & "|" & added.AllExit)

                   ' Up swaps the terminus with the one above it in both lists, and the selection
                   ' moves with it to index 1.
                   main.cmdTermUp.PerformClick()
                   Assert.Equal("Depot,Airport,Main Station|Depot,Airport,Main Station", Names(main))
                   Assert.Equal(1, main.listTermini.SelectedIndex)
                   main.cmdTermUp.PerformClick()
                   ' Moving up and then back down restores the same order, and the all-exit flag
                   ' travels with the terminus object.
                   main.cmdTermDown.PerformClick()
                   Assert.Equal("Depot,Airport,Main Station|Depot,Airport,Main Station", Names(main))
                   Assert.Equal(1, main.listTermini.SelectedIndex)
                   Assert.True(added.AllExit)

                   ' Depot has all-exit set, and committing its name keeps it.
                   main.listTermini.SelectedIndex = 0
                   ' Committing Depot's name without changing it must leave its all-exit flag and
                   ' its check box set.
                   Ui.Raise(main.txtTerminusName, "OnLostFocus", EventArgs.Empty)
                   Assert.True(main.Termini(0).AllExit And main.checkTerminusAllExit.Checked)
                   ' After Depot is removed, no terminus is selected, so the editing group is
                   ' disabled.
                   main.cmdRemoveTerminus.PerformClick()
                   Assert.Equal("Airport,Main Station|Airport,Main Station", Names(main))
                   Assert.False(main.grpTerminusEdit.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub TerminusStringsAreEditedOneAtATimeOrAllInTurn()
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.OpenDepot()
                   main.TabControl1.SelectedTab = main.TabPage2
                   main.listTermini.SelectedIndex = 1
                   Dim field As String = ""
                   Ui.Reply(Of StringEdit)(Function(d) True,
                                           Sub(d)
                                               ' The editor shows the string's name, an empty font
                                               ' label, the unlimited panel and the current value.
                                               field = d.lblStringName.Text & "|" & d.lblFont.Text & "|" & d.panNoMask.Visible & "|" & d.txtValueUnlimited.Text
                                               d.txtValueUnlimited.Text = "Main Station Bus Terminal"
                                               d.Button1.PerformClick()
                                           End Sub)
                   main.lvTerminusStrings.Items(1).Selected = True
                   ' Activating the selected item opens the editor for the string at index 1.
                   Ui.Raise(main.lvTerminusStrings, "OnItemActivate", EventArgs.Empty)
                   Assert.Equal("Front Display, Line 1||True|Main Station", field)
                   Assert.Equal("Main Station Bus Terminal", main.Termini(1).StringList(1).Value)

                   ' One reply is registered for each reference string and matched by
                   ' CurrentString, so each dialog of the assistant gets its own answer. Both
                   ' boxes are filled because the editor uses whichever one the string's mask
                   ' selects: "main stn" is stored upper-cased, the empty entry stays empty, and
                   ' "via Harbour" is kept as typed.
                   Dim typedValues As String() = {"main stn", "", "via Harbour"}
                   For i As Integer = 0 To typedValues.Length - 1
                       ' Each pass copies the value into its own local, so every reply lambda
                       ' keeps the value typed for its own string.
                       Dim typed As String = typedValues(i)
                       Dim stringName As String = main.ReferenceTerminusList(i).StringProperty
                       Ui.Reply(Of StringEdit)(Function(d) d.CurrentString = stringName,
                                               Sub(d)
                                                   d.MaskedTextBox1.Text = typed
                                                   d.txtValueUnlimited.Text = typed
                                                   d.Button1.PerformClick()
                                               End Sub)
                   Next
                   ' Clicking the assistant link opens the editor for each string in turn, in the
                   ' order of the reference list.
                   Ui.Raise(main.linkTerminusAssist, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(main.linkTerminusAssist.Links(0)))
                   Assert.Equal({"MAIN STN", "", "via Harbour"}, main.Termini(1).StringList.Select(Function(s) s.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub BusStopsChangeAndTheRoutesKeepTheirStopsUpToTheSavedFile()
        Dim saved As String = ""
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.OpenDepot()
                   main.TabControl1.SelectedTab = main.TabPage3
                   main.cmdAddBusstop.PerformClick()
                   ' The new stop goes after Alpha, Beta and Gamma, at index 3.
                   Dim added As Busstop = main.BusStops(3)
                   Assert.Equal("<New Bus Stop>", added.BusStop)
                   Assert.NotSame(main.ReferenceBusstopList(0), added.StringList(0))
                   ' A new stop has two strings, IBIS Display and Interior Display, and both start
                   ' empty.
                   Assert.Equal({"IBIS Display:", "Interior Display:"}, added.StringList.Select(Function(s) s.StringProperty & ":" & s.Value))
                   Assert.Equal(3, main.listBusstops.SelectedIndex)

                   main.txtBusstopName.Text = "Delta"
                   Ui.Raise(main.txtBusstopName, "OnLostFocus", EventArgs.Empty)
                   Assert.Equal("Delta", main.listBusstops.Items(3))

                   ' The route calls at Alpha, Beta, Gamma; the stops' order on this tab is not the route's.
                   main.listBusstops.SelectedIndex = 1
                   main.cmdStopDown.PerformClick()
                   Assert.Equal(2, main.listBusstops.SelectedIndex)
                   main.cmdStopUp.PerformClick()
                   main.cmdStopDown.PerformClick()
                   Assert.Equal("Alpha,Gamma,Beta,Delta", String.Join(",", main.BusStops.Select(Function(b) b.BusStop)))
                   Assert.Equal("Alpha,Beta,Gamma", String.Join(",", main.Routes(0).Stations.Select(Function(s) main.BusStops(s).BusStop)))

                   main.listBusstops.SelectedIndex = 0
                   ' Removing Alpha drops it from the route and shifts the remaining indexes, so
                   ' the route now reads Beta, Gamma and its title follows.
                   main.cmdRemoveBusstop.PerformClick()
                   Assert.Equal("Gamma,Beta,Delta", String.Join(",", main.BusStops.Select(Function(b) b.BusStop)))
                   Assert.Equal("Beta,Gamma", String.Join(",", main.Routes(0).Stations.Select(Function(s) main.BusStops(s).BusStop)))
                   Assert.Equal("Line 7, Route 01: Beta >> Gamma", main.listRoutes.Items(0))

                   main.mnuSave.PerformClick()
                   saved = main.HOFPath
               End Sub)
        ' The saved stop list follows the route's order, Beta before Gamma, not the order of the
        ' tab.
        Assert.Contains("[infosystem_busstop_list]" & vbCrLf & "2" & vbCrLf & "Beta" & vbCrLf & "Gamma" & vbCrLf, File.ReadAllText(saved))
    End Sub

    <Fact>
    Public Sub BusStopStringsAreEditedOneAtATimeOrAllInTurn()
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.OpenDepot()
                   main.TabControl1.SelectedTab = main.TabPage3
                   main.listBusstops.SelectedIndex = 1
                   Dim mask As String = ""
                   Ui.Reply(Of StringEdit)(Function(d) True,
                                           Sub(d)
                                               ' For IBIS Display, the editor shows the masked
                                               ' panel, and the font label states the 16-character
                                               ' upper-case limit.
                                               mask = d.lblStringName.Text & "|" & d.lblFont.Text & "|" & d.panMask.Visible
                                               d.MaskedTextBox1.Text = "beta sq"
                                               d.Button1.PerformClick()
                                           End Sub)
                   main.lviBusstopStringValues.Items(0).Selected = True
                   Ui.Raise(main.lviBusstopStringValues, "OnItemActivate", EventArgs.Empty)
                   Assert.Equal("IBIS Display|16 characters, UPPER-CASE only|True", mask)
                   ' The lower-case input is stored upper-cased, and the list view's value column
                   ' shows the new value.
                   Assert.Equal("BETA SQ", main.BusStops(1).StringList(0).Value)
                   Assert.Equal("BETA SQ", main.lviBusstopStringValues.Items(0).SubItems(1).Text)

                   ' The assistant walks the strings in turn; Escape on one ends the walk there.
                   Ui.Reply(Of StringEdit)(Function(d) d.CurrentString = "IBIS Display",
                                           Sub(d)
                                               d.MaskedTextBox1.Text = "b2"
                                               d.Button1.PerformClick()
                                           End Sub)
                   Ui.Reply(Of StringEdit)(Function(d) d.CurrentString = "Interior Display",
                                           Sub(d) Ui.Raise(d, "OnKeyDown", New KeyEventArgs(Keys.Escape)))
                   Ui.Raise(main.linkStopAssist, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(main.linkStopAssist.Links(0)))
                   Assert.Equal({"B2", "Beta Square"}, main.BusStops(1).StringList.Select(Function(s) s.Value))
                   ' The edits made through the editor mark the file as changed.
                   Assert.True(main.ChangedSinceSaving)
               End Sub)
    End Sub
End Class
