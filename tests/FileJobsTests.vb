Imports System.Linq
Imports System.Threading

''' <summary>The program's start and its file jobs: create, open, save, save as, debug report.</summary>
Public Class FileJobsTests

    <Fact>
    Public Sub StartShowsTheSplashThenTheMainWindowAndExitEndsTheProgram()
        ' The program thread writes this value and the test thread reads it only after Join has
        ' returned, so the write is finished before the assertion reads it.
        Dim handedOver As String = ""
        ' The real application runs on its own thread because app.Run blocks until shutdown; with
        ' ShutdownMode.AfterAllFormsClose, that happens only once the last open form is gone.
        Dim program As New Thread(Sub()
                                      Dim app As New Global.HOF_Creator.My.MyApplication()
                                      Dim watch As New System.Windows.Forms.Timer With {.Interval = 100}
                                      AddHandler watch.Tick, Sub()
                                                                 ' Application.OpenForms lists forms from every
                                                                 ' thread, so only forms with InvokeRequired false,
                                                                 ' those owned by this thread, are kept.
                                                                 Dim mine As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) Not f.InvokeRequired).ToList()
                                                                 Dim main As Form1 = mine.OfType(Of Form1)().FirstOrDefault(Function(f) f.Visible)
                                                                 ' The tick returns and tries again 100 ms later
                                                                 ' until a visible Form1 exists and no Splash is
                                                                 ' still visible, which confirms that the splash has
                                                                 ' handed over to the main window.
                                                                 If main Is Nothing OrElse mine.OfType(Of Splash)().Any(Function(s) s.Visible) Then Exit Sub
                                                                 ' The timer is stopped before Exit is clicked so the
                                                                 ' tick cannot run again against a closing form.
                                                                 watch.Stop()
                                                                 ' The title, the empty-state label and the New
                                                                 ' button's visibility are joined with "|" to give
                                                                 ' "HOF Creator 1.0|No file opened.|True" on a fresh
                                                                 ' start.
                                                                 handedOver = main.Text & "|" & main.lblNoFileOpened.Text & "|" & main.cmdNFNew.Visible
                                                                 ' Exit closes the last window, which lets app.Run
                                                                 ' return and ends the thread.
                                                                 main.ExitToolStripMenuItem.PerformClick()
                                                             End Sub
                                      watch.Start()
                                      app.Run(New String() {})
                                  End Sub)
        ' Windows Forms needs a single-threaded apartment on the thread that runs its message
        ' loop.
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
        ' The program ends by itself once its last window is closed.
        Assert.True(program.Join(60000), "the program did not end")
        Assert.Equal("HOF Creator 1.0|No file opened.|True", handedOver)
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindowAndTheDebugWindowWithIt()
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.OpenDepot()
                   main.mnuDebug.PerformClick()
                   ' My.Forms.Debug is the default instance, the same window the menu shows, so
                   ' its visibility and disposal can be checked.
                   Dim window As Debug = Global.HOF_Creator.My.MyProject.Forms.Debug
                   Assert.True(window.Visible)
                   main.ExitToolStripMenuItem.PerformClick()
                   ' And evaluates both operands, so the window must be disposed together with the
                   ' main form.
                   Assert.True(main.IsDisposed And window.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub CreateNewListsTheShippedTemplateAndStartsAnEmptyFile()
        Ui.Run(Sub()
                   Ui.NewMainForm()
                   Dim listed As String = ""
                   ' The predicate accepts any ChooseTemplate, so the first chooser that opens is
                   ' answered by reading its texts and clicking Use.
                   Ui.Reply(Of ChooseTemplate)(Function(d) True,
                                               Sub(d)
                                                   ' Substring takes only the first 12 and 13
                                                   ' characters so the check does not depend on the
                                                   ' rest of the description and instruction texts.
                                                   listed = d.cboTemplates.Text & "|" & d.lblDesc.Text.Substring(0, 12) & "|" & d.Label1.Text.Substring(0, 13)
                                                   d.cmdUse.PerformClick()
                                               End Sub)
                   Dim main As Form1 = Ui.MainForm()
                   main.cmdNFNew.PerformClick()

                   Assert.Equal("Standard Template|Termini with|Please select", listed)
                   Assert.True(main.TabControl1.Visible)
                   Assert.Equal("Standard Template", main.txtTemplate.Text)
                   Assert.Equal("NewFile1.hof - HOF Creator 1.0", main.Text)
                   ' Each reference string is written as property:MaxChar:FontVariant; the
                   ' template gives the IBIS display 16 characters in UPPER and both front display
                   ' lines -1 in NORMAL.
                   Assert.Equal({"IBIS Display:16:UPPER", "Front Display, Line 1:-1:NORMAL", "Front Display, Line 2:-1:NORMAL"},
                                main.ReferenceTerminusList.Select(Function(s) s.StringProperty & ":" & s.MaxChar & ":" & s.FontVariant))
                   Assert.Equal(2, main.ReferenceBusstopList.Count)
                   ' Save and Debug become usable only once a file is open, and a freshly created
                   ' file shows no unsaved-changes notice.
                   Assert.True(main.mnuSave.Enabled And main.mnuDebug.Enabled)
                   Assert.False(main.lblSaveChangings.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub CreateNewFromABrokenTemplateGivesAnError()
        Dim broken As String = Path.Combine(Path.GetDirectoryName(Ui.DataFile("depot.hof")), "broken.xml")
        ' The root element is never closed, so reading this template must fail.
        File.WriteAllText(broken, "<HOFTemplate><TemplateName>Broken</TemplateName>")
        Ui.Run(Sub()
                   Ui.NewMainForm()
                   ' Button2 leads to a file dialog, which ReplyFile answers with the broken
                   ' template.
                   Ui.Reply(Of ChooseTemplate)(Function(d) True, Sub(d) d.Button2.PerformClick())
                   Ui.ReplyFile(broken)
                   ' ReplyMessage collects the text of each matching message box, so Assert.Single
                   ' below shows exactly one error was shown.
                   Dim shown As List(Of String) = Ui.ReplyMessage("reading the template", DialogResult.OK)
                   Ui.MainForm().CreateNewToolStripMenuItem.PerformClick()

                   Assert.Contains("An error occured while reading the template file.", Assert.Single(shown))
                   ' After the failed read no file is open and the editing tabs stay hidden.
                   Assert.False(Ui.MainForm().TabControl1.Visible)
                   Assert.False(Ui.MainForm().FileOpened)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenReadsEveryPartOfAHofFile()
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.OpenDepot()

                   Assert.Equal("depot.hof - HOF Creator 1.0", main.Text)
                   Assert.Equal("Test Depot", main.txtName.Text)
                   Assert.Equal("Depot of the test town" & vbNewLine & "Second line", main.txtAuthorsText.Text)
                   Assert.Equal("Depot", main.cboServiceTrip.SelectedItem)
                   ' Each terminus is reduced to name, IBIS code, AllExit and its strings joined
                   ' with "/".
                   Assert.Equal({"Depot:000:True:DEPOT/Not in service/", "Main Station:123:False:MAIN STATION/Main Station/via Market"},
                                main.Termini.Select(Function(t) t.Name & ":" & t.IBISCode & ":" & t.AllExit & ":" & String.Join("/", t.StringList.Select(Function(s) s.Value))))
                   Assert.Equal({"Alpha:ALPHA/Alpha Street", "Beta:BETA/Beta Square", "Gamma:GAMMA/Gamma Hill"},
                                main.BusStops.Select(Function(b) b.BusStop & ":" & String.Join("/", b.StringList.Select(Function(s) s.Value))))
                   Dim route As Route = Assert.Single(main.Routes)
                   ' Stations holds bus stop indices: 0,1,2 are Alpha, Beta and Gamma, which is
                   ' why the list entry reads "Alpha >> Gamma".
                   Assert.Equal("7|01|123|0,1,2", route.Line & "|" & route.RouteNumber & "|" & route.DestinationCode & "|" & String.Join(",", route.Stations))
                   Assert.Equal("Line 7, Route 01: Alpha >> Gamma", main.listRoutes.Items(0))
                   ' Reading a file must not count as a change.
                   Assert.False(main.ChangedSinceSaving)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenAsksForWhatTheFileLacksAndReportsWhatItCannotRead()
        Dim depot As String = Ui.DataFile("depot.hof")
        Dim folder As String = Path.GetDirectoryName(depot)
        Dim lines As String() = File.ReadAllLines(depot)
        Dim noHeader As String = Path.Combine(folder, "noheader.hof")
        ' The first two lines, the header and the template name, are replaced with plain text, so
        ' the file gives no template.
        File.WriteAllLines(noHeader, {"Depot file", "written by hand"}.Concat(lines.Skip(2)))
        Dim missingTemplate As String = Path.Combine(folder, "missing.hof")
        ' The header is kept but it names a template that is not in the templates folder.
        File.WriteAllLines(missingTemplate, {lines(0), "Gone.xml"}.Concat(lines.Skip(2)))
        Dim unreadable As String = Path.Combine(folder, "unreadable.hof")
        ' After the header there is only a service-trip section with one value, which the reader
        ' cannot use.
        File.WriteAllLines(unreadable, {lines(0), lines(1), "[infosystem_trip]", "701"})
        Dim unended As String = Path.Combine(folder, "unended.hof")
        ' Only the first six lines are kept, so the author text runs to the end of the file.
        File.WriteAllLines(unended, lines.Take(6))

        Ui.Run(Sub()
                   Ui.NewMainForm()
                   ' Without the header the template chooser opens in its error mode.
                   Dim chooserText As String = ""
                   Ui.Reply(Of ChooseTemplate)(Function(d) True,
                                               Sub(d)
                                                   chooserText = d.Label1.Text
                                                   d.cmdUse.PerformClick()
                                               End Sub)
                   Ui.OpenFile(noHeader)
                   Assert.StartsWith("This HOF file does not provide a direct link", chooserText)
                   ' After a template is picked by hand, the rest of the file still loads.
                   Assert.Equal("Test Depot", Ui.MainForm().txtName.Text)

                   ' A file is open now: the user is asked first, and No keeps it.
                   Ui.ReplyMessage("You are currently editing a HOF file", DialogResult.No)
                   ' Because No is the answer, the open file stays and the title still names
                   ' noheader.hof.
                   Ui.MainForm().OpenHOFToolStripMenuItem.PerformClick()
                   Assert.Equal("noheader.hof - HOF Creator 1.0", Ui.MainForm().Text)

                   ' A template that is not in the templates folder is asked for.
                   Ui.NewMainForm()
                   ' This message box is matched by its text; OK leads to a file dialog that is
                   ' answered with Standard.xml from the templates folder next to the program.
                   Ui.Reply(Of Form)(Function(f) Ui.MessageText(f).Contains("Could not open template file."),
                                     Sub(f)
                                         Ui.ReplyFile(Path.Combine(Application.StartupPath, "templates", "Standard.xml"))
                                         f.DialogResult = DialogResult.OK
                                     End Sub)
                   Ui.OpenFile(missingTemplate)
                   ' Three bus stops show that the file loaded fully once the template was given.
                   Assert.Equal(3, Ui.MainForm().BusStops.Count)

                   ' A comment block without its end marker ends with the file.
                   Ui.NewMainForm()
                   Ui.OpenFile(unended)
                   Assert.Equal("Depot of the test town" & vbNewLine & "Second line", Ui.MainForm().txtAuthorsText.Text)

                   Ui.NewMainForm()
                   Dim reported As List(Of String) = Ui.ReplyMessage("Reading Error", DialogResult.OK)
                   Ui.OpenFile(unreadable)
                   Assert.Contains("An error occured while reading the selected HOF file.", Assert.Single(reported))
                   ' A file that cannot be read leaves no file open.
                   Assert.False(Ui.MainForm().FileOpened)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheOpenFileAndItOpensAgainWithTheSameData()
        Dim depot As String = ""
        Dim before As String = ""
        Ui.Run(Sub()
                   ' The path is kept so the file can be reopened and read again after Ui.Run
                   ' returns.
                   depot = Ui.OpenDepot().HOFPath
                   before = Snapshot(Ui.MainForm())
                   Ui.MainForm().txtName.Text = "Renamed Depot"
                   Ui.MainForm().mnuSave.PerformClick()
                   Assert.True(Ui.MainForm().lblSaveDone.Visible)
                   Assert.False(Ui.MainForm().ChangedSinceSaving)

                   Ui.NewMainForm()
                   Ui.OpenFile(depot)
                   ' The name is the only change, so the snapshot after reopening equals the
                   ' earlier one with the name swapped.
                   Assert.Equal(before.Replace("Test Depot", "Renamed Depot"), Snapshot(Ui.MainForm()))
               End Sub)
        ' The bus stop section is written as its header, the count and then one name per line,
        ' with CRLF line ends.
        Assert.Contains("[infosystem_busstop_list]" & vbCrLf & "3" & vbCrLf & "Alpha" & vbCrLf & "Beta" & vbCrLf & "Gamma", File.ReadAllText(depot))
    End Sub

    ''' <summary>
    ''' Name, author text, service trip, termini, bus stops and routes are joined in a fixed order,
    ''' so two snapshots are equal only if every part read back the same.
    ''' </summary>
    Private Shared Function Snapshot(ByVal main As Form1) As String
        Return String.Join("|", {main.txtName.Text, main.txtAuthorsText.Text, CStr(main.cboServiceTrip.SelectedItem)}) & "|" &
            String.Join("|", main.Termini.Select(Function(t) t.Name & t.IBISCode & t.AllExit & String.Join("/", t.StringList.Select(Function(s) s.Value)))) & "|" &
            String.Join("|", main.BusStops.Select(Function(b) b.BusStop & String.Join("/", b.StringList.Select(Function(s) s.Value)))) & "|" &
            String.Join("|", main.Routes.Select(Function(r) r.Line & "," & r.RouteNumber & "," & r.DestinationCode & "," & String.Join("/", r.Stations)))
    End Function

    <Fact>
    Public Sub SaveAsWritesTheChosenFileAndANewFileGoesThere()
        Dim folder As String = Path.GetDirectoryName(Ui.DataFile("depot.hof"))
        Dim chosen As String = Path.Combine(folder, "chosen.hof")
        Ui.Run(Sub()
                   Ui.NewMainForm()
                   Ui.Reply(Of ChooseTemplate)(Function(d) True, Sub(d) d.cmdUse.PerformClick())
                   Ui.MainForm().cmdNFNew.PerformClick()
                   Ui.MainForm().txtName.Text = "New Depot"
                   ' The new file has no path yet, so Save goes to Save As.
                   Ui.ReplyFile(chosen)
                   Ui.MainForm().mnuSave.PerformClick()
                   Assert.Equal("chosen.hof - HOF Creator 1.0", Ui.MainForm().Text)
                   Assert.Equal(chosen, Ui.MainForm().HOFPath)
               End Sub)
        ' Any leading byte order mark is dropped before the header and template name are compared.
        Assert.StartsWith("#####TEMPLATE FILE#####" & vbCrLf & "Standard.xml", File.ReadAllText(chosen).TrimStart(ChrW(&HFEFF)))
        Assert.Contains("[name]" & vbCrLf & "New Depot", File.ReadAllText(chosen))
    End Sub

    <Fact>
    Public Sub SavingWhereTheFileCannotBeWrittenSaysSavingError()
        Ui.Run(Sub()
                   Dim depot As String = Ui.OpenDepot().HOFPath
                   ' Replacing the file with a directory of the same name makes writing to that
                   ' path fail.
                   File.Delete(depot)
                   Directory.CreateDirectory(depot)
                   Dim reported As List(Of String) = Ui.ReplyMessage("Saving Error", DialogResult.OK)
                   Ui.MainForm().mnuSave.PerformClick()
                   ' Exactly one message is shown, with its title and text joined.
                   Assert.Equal("Saving Error: The file could not be saved.", Assert.Single(reported))
               End Sub)
    End Sub

    ''' <summary>Opens the file, starts the debug report from the menu and gives the window once it is written.</summary>
    Private Shared Function DebugReport(ByVal hofFile As String) As Debug
        ' The window is held outside Ui.Run so the caller can still inspect it after the run
        ' returns.
        Dim window As Debug = Nothing
        Ui.Run(Sub()
                   Ui.NewMainForm()
                   Ui.OpenFile(hofFile)
                   Ui.MainForm().mnuDebug.PerformClick()
                   window = Global.HOF_Creator.My.MyProject.Forms.Debug
                   ' Button1 starts writing the report.
                   window.Button1.PerformClick()
               End Sub)
        ' The wait happens after Ui.Run returns and ends once Button1 is enabled again, which the
        ' helper takes as the report being written.
        Ui.WaitUntil(Function() window.Button1.Enabled)
        Return window
    End Function

    <Fact>
    Public Sub DebugReportFindsTheProblemsOfAFile()
        Dim window As Debug = DebugReport(Ui.DataFile("problems.hof"))
        Ui.Run(Sub()
                   Dim report As String = window.txtDebugReport.Text
                   ' problems.hof is built so that each of the seven checks below fails once,
                   ' numbered in report order.
                   For Each problem As String In {"1) Depot name missing.", "2) No valid service trip defined.",
                                                  "3) Terminus no. 1: No bus stop name defined.", "4) Terminus ""<New Terminus>"": No IBIS-Code defined.",
                                                  "5) Bus Stop no. 1: No bus stop name defined.",
                                                  "6) Route no. 1 has the same route code like route no. 2 on the same line.",
                                                  "7) Route no. 2: No terminus display defined.", "7 PROBLEMS"}
                       Assert.Contains(problem, report)
                   Next
                   ' No eighth problem may appear.
                   Assert.DoesNotContain("8)", report)
                   ' The label text keeps its leading spaces.
                   Assert.Equal("        7 problems detected.", window.lblProblems.Text)
                   Assert.True(window.lblProblems.Visible)
                   ' The window is closed so it does not stay open after the test.
                   window.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub DebugReportCallsAValidFileValid()
        Dim window As Debug = DebugReport(Ui.DataFile("depot.hof"))
        Ui.Run(Sub()
                   ' A file with no problems shows the valid label and hides the problem count.
                   Assert.Contains("NO PROBLEMS FOUND", window.txtDebugReport.Text)
                   Assert.True(window.lblValid.Visible)
                   Assert.False(window.lblProblems.Visible)
                   window.Close()
               End Sub)
    End Sub
End Class
