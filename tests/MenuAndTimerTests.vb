
''' <summary>Close File, the Help menu's tips item and the two timers.</summary>
Public Class MenuAndTimerTests

    <Fact>
    Public Sub CloseFileAsksAboutUnsavedChangesAndLeavesTheNoFileState()
        ' Ui.Run posts these steps to the thread that owns the forms. A modal dialog blocks the
        ' click that shows it, so each reply has to be registered before that click; the reply's
        ' timer then finds the dialog every 50 ms while it is open.
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.OpenDepot()
                   Dim depot As String = main.HOFPath
                   main.TabControl1.SelectedTab = main.TabPage3
                   ' Adding a bus stop marks the file as changed, so Close has to ask before it
                   ' throws anything away.
                   main.cmdAddBusstop.PerformClick()

                   ' Answering No cancels the close, so the file stays open with the added stop:
                   ' the depot's three stops plus the new one make 4.
                   Ui.ReplyMessage("will not be saved", DialogResult.No)
                   main.mnuClose.PerformClick()
                   Assert.True(main.FileOpened)
                   Assert.Equal(4, main.BusStops.Count)

                   Ui.ReplyMessage("will not be saved", DialogResult.Yes)
                   main.mnuClose.PerformClick()
                   ' Or is used over Booleans here, so the assert passes only if every one of the
                   ' three flags is False.
                   Assert.False(main.FileOpened Or main.TabControl1.Visible Or main.lblSaveChangings.Visible)
                   ' Summing the four counts checks all of them in one assert, because any item
                   ' left behind makes the sum nonzero.
                   Assert.Equal(0, main.Termini.Count + main.BusStops.Count + main.Routes.Count + main.listTermini.Items.Count)
                   Assert.False(main.mnuSave.Enabled Or main.mnuSaveAs.Enabled Or main.mnuClose.Enabled Or main.mnuDebug.Enabled)
                   Assert.Equal("", main.HOFPath)
                   ' With no file open, the window title falls back to the program's bare name.
                   Assert.Equal("HOF Creator 1.0", main.Text)

                   ' Nothing is unsaved after opening, so no question comes.
                   Ui.OpenFile(depot)
                   ' No reply is registered here, so if a question did come, Run would cancel it
                   ' after a minute and the test would fail with "no reply answered".
                   main.mnuClose.PerformClick()
                   Assert.False(main.FileOpened)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheHelpMenuSwitchesTheTooltipsAndTellsTheVersion()
        Ui.Run(Sub()
                   ' The first click turns the tooltips off, which shows that a fresh main window
                   ' starts with them on.
                   Ui.NewMainForm()
                   Dim main As Form1 = Ui.MainForm()
                   main.ShowTipOnFieldsToolStripMenuItem.PerformClick()
                   Assert.False(main.ShowTipOnFieldsToolStripMenuItem.Checked Or main.tipExplanations.Active)
                   main.ShowTipOnFieldsToolStripMenuItem.PerformClick()
                   Assert.True(main.ShowTipOnFieldsToolStripMenuItem.Checked And main.tipExplanations.Active)

                   ' ReplyMessage hands back the list it fills when the box is answered, and
                   ' Assert.Single checks that exactly one About box was shown.
                   Dim about As List(Of String) = Ui.ReplyMessage("About", DialogResult.OK)
                   main.AboutToolStripMenuItem.PerformClick()
                   Assert.Contains("Version 1.0", Assert.Single(about))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheGeneralTabsServiceTripMarksTheFileChangedAndIsSavedWithNameAndComment()
        ' The file text is kept outside Run so the asserts on it run after the forms' thread has
        ' finished the step.
        Dim saved As String = ""
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.OpenDepot()
                   Assert.False(main.lblSaveChangings.Visible)
                   ' Changing the service trip on its own is enough to mark the file as changed.
                   main.cboServiceTrip.SelectedItem = "Main Station"
                   Assert.True(main.lblSaveChangings.Visible And main.ChangedSinceSaving)
                   main.txtName.Text = "North Depot"
                   main.txtAuthorsText.Text = "Rewritten comment"
                   main.mnuSave.PerformClick()
                   Assert.False(main.lblSaveChangings.Visible)
                   saved = File.ReadAllText(main.HOFPath)
               End Sub)
        ' Each part of the file is written on its own CRLF-ended line, and the comment sits
        ' between its two marker lines.
        Assert.Contains("#####COMMENT#####" & vbCrLf & "Rewritten comment" & vbCrLf & "#####ENDCOMMENT#####", saved)
        Assert.Contains("[name]" & vbCrLf & "North Depot" & vbCrLf, saved)
        Assert.Contains("[servicetrip]" & vbCrLf & "Main Station" & vbCrLf, saved)
    End Sub

    <Fact>
    Public Sub TheSavedLabelHidesWhenItsTimerTicks()
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.OpenDepot()
                   main.mnuSave.PerformClick()
                   Assert.True(main.lblSaveDone.Visible And main.timerHideSaved.Enabled)
                   ' The protected OnTick is called through reflection, just as the timer would
                   ' call it, without waiting out its interval.
                   Ui.Raise(main.timerHideSaved, "OnTick", EventArgs.Empty)
                   ' One tick both hides the label and stops its own timer, so the label is hidden
                   ' only once.
                   Assert.False(main.lblSaveDone.Visible Or main.timerHideSaved.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub CtrlIsNoLongerTakenAsHeldAfterItsTimerTicks()
        Ui.Run(Sub()
                   Ui.NewMainForm()
                   Dim main As Form1 = Ui.MainForm()
                   Dim chooserShown As Integer = 0
                   ' A reply fires only once, because its timer stops at the first chooser it
                   ' finds, so every chooser the test expects needs a fresh call.
                   Dim countChooser As Action = Sub() Ui.Reply(Of ChooseTemplate)(Function(d) True,
                                                                                  Sub(d)
                                                                                      chooserShown += 1
                                                                                      d.Close()
                                                                                  End Sub)
                   countChooser()
                   ' Ctrl is pressed first and stays remembered as held, so the following N counts
                   ' as Ctrl+N and opens the template chooser.
                   Ui.Raise(main, "OnKeyDown", New KeyEventArgs(Keys.ControlKey))
                   Ui.Raise(main, "OnKeyDown", New KeyEventArgs(Keys.N))
                   Assert.Equal(1, chooserShown)

                   ' The tick forgets the held Ctrl, so a lone N must show no chooser; the unused
                   ' reply is disposed when Run ends.
                   Ui.Raise(main.timerEraseCtrl, "OnTick", EventArgs.Empty)
                   countChooser()
                   Ui.Raise(main, "OnKeyDown", New KeyEventArgs(Keys.N))
                   Assert.Equal(1, chooserShown)
               End Sub)
    End Sub
End Class
