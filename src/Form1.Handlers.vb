' Runs the main editor window, which creates, loads and edits a HOF file across three tabs:
' termini, bus stops and routes. Both a new file and a loaded file first read an XML template. The
' ordered children of its TerminusStrings and BusstopStrings elements set which string values each
' terminus and bus stop carries; they become ReferenceTerminusList and ReferenceBusstopList, which
' are copied for every new item. LoadHofFile parses the line-based HOF text into the Termini,
' BusStops and Routes lists. Routes refer to bus stops by index into BusStops and to termini by
' IBIS code, so removing or moving a stop rewrites every route. Selections live in
' LastTerminiIndex, LastStopIndex, LastRouteIndex and AVStopIndex, where -1 means none; the Reload
' methods rebuild the controls from the data and reapply those indices.
Imports System.IO

Partial Public Class Form1

    ''' <summary>
    ''' Control and Shift are tracked in flags that are set here and cleared by Form1_KeyUp or
    ''' timerEraseCtrl. The letter shortcuts test those flags rather than e.Control. Ctrl+S saves,
    ''' Ctrl+Shift+S saves under a new name, Ctrl+N creates a file, Ctrl+O opens one, and F5 opens
    ''' the debug window only while mnuDebug is enabled, which is while a file is open.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.ControlKey Then ControlPressed = True
        If e.KeyCode = Keys.ShiftKey Then ShiftPressed = True
        If e.KeyCode = Keys.S And ControlPressed = True Then
            If ShiftPressed = True Then
                ' The menu handlers are called directly with Nothing for sender and args; none of
                ' them reads either one.
                mnuSaveAs_Click(Nothing, Nothing)
            Else
                SaveToolStripMenuItem_Click(Nothing, Nothing)
            End If
        End If
        If e.KeyCode = Keys.N And ControlPressed = True Then CreateNewToolStripMenuItem_Click(Nothing, Nothing)
        If e.KeyCode = Keys.O And ControlPressed = True Then OpenHOFToolStripMenuItem_Click(Nothing, Nothing)
        If e.KeyCode = Keys.F5 And mnuDebug.Enabled = True Then DebugWindowToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub Form1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.ControlKey Then ControlPressed = False
        If e.KeyCode = Keys.ShiftKey Then ShiftPressed = False
    End Sub

    ''' <summary>
    ''' The window starts with no file, so the tabs stay hidden until CreateHofFile or LoadHofFile
    ''' shows them. The designer rows of lvTerminusStrings get the same look that LoadTerminusFields
    ''' gives the rows it builds: UseItemStyleForSubItems must be False, or the per-subitem colour
    ''' and font would be ignored.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "HOF Creator " & Version
        TabControl1.Visible = False
        FileOpened = False
        For Each lvi As ListViewItem In lvTerminusStrings.Items
            lvi.UseItemStyleForSubItems = False
            lvi.SubItems(0).ForeColor = Color.SteelBlue
            lvi.SubItems(1).Font = New Font("Lucida Console", 9, FontStyle.Regular)
        Next
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Process.Start("http://www.busdisplay.example")
    End Sub

    ''' <summary>
    ''' Empties the lists, the edit fields and the data collections, and sets every selection index
    ''' to -1. The menu state, window title, HOFPath and the reference lists are left for the
    ''' caller.
    ''' </summary>
    Private Sub ClearFileData()
        'Reset all listViews
        listBusstops.Items.Clear()
        listTermini.Items.Clear()
        CleanBusstopFields()
        CleanTerminusFields()
        TabControl1.Visible = False
        'Reset all objects
        Termini.Clear()
        BusStops.Clear()
        Routes.Clear()
        'Reset Index-Trackers
        LastRouteIndex = -1
        LastStopIndex = -1
        LastTerminiIndex = -1
    End Sub

    ''' <summary>
    ''' Starts a new, unsaved file: it clears the current data, asks for a template through
    ''' ChooseTemplate, and falls back to a file dialog if that path does not exist. It then reads
    ''' the template and shows empty tabs. Cancelling either dialog leaves the data cleared and the
    ''' tabs hidden, because ClearFileData has already run.
    ''' </summary>
    Private Sub CreateHofFile()
        ClearFileData()

        Try 'Open new HOF File

            Dim doc As New Xml.XmlDocument
            Dim templatePath As String
            Dim TemplateName As String = ""
            Dim terminusAmount, busstopAmount As Integer
            Dim x As Integer
            Dim node As Xml.XmlNode
            Dim ofd As OpenFileDialog

            busstopAmount = 0
            terminusAmount = 0

            ' Shows the template dialog as an ordinary choice; LoadHofFile sets this to True when
            ' a HOF file lacks its template header.
            ChooseTemplate.AsError = False

            ChooseTemplate.ShowDialog() 'Show newFile-Dialog
            If ChooseTemplate.DialogResult = Windows.Forms.DialogResult.OK Then
                templatePath = ChooseTemplate.TemplatePath
            Else
                Exit Sub
            End If

            ' Not binds more loosely than =, so this tests Not (Exists = True), which means the
            ' file is missing.
            If Not IO.File.Exists(templatePath) = True Then
                MsgBox("Could not open template file." & vbNewLine & _
                        "Please select the template file manually.")
                ofd = New OpenFileDialog
                ofd.Title = "Please select the correct template file."
                ofd.Filter = "XML-Files (*.xml)|*.xml"
                If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                    templatePath = ofd.FileName
                Else
                    Exit Sub
                End If
            End If

            ' Only the file name is kept. LoadHofFile looks templates up by this name in the
            ' templates folder under Application.StartupPath.
            TemplateFile = IO.Path.GetFileName(templatePath)

            Try
                doc.Load(templatePath)

                node = doc.DocumentElement

                ' A missing TerminusStrings, BusstopStrings or TemplateName element makes the
                ' indexer return Nothing, and the NullReferenceException is caught below. The
                ' child count decides how many strings every terminus, and below every bus stop,
                ' must have.
                terminusAmount = node("TerminusStrings").ChildNodes.Count
                busstopAmount = node("BusstopStrings").ChildNodes.Count
                TemplateName = node("TemplateName").InnerText
            Catch ex As Exception
                MsgBox("An error occured while reading the template file. This problem might be caused because of invalid characters in the file.")
                Exit Sub
            End Try


            'Read in Terminus-supportFields into the currently used template
            'Terminus String Values

            ReferenceTerminusList.Clear()
            For x = 1 To terminusAmount
                ' Each template entry supplies the label (its InnerText), the MaxLength and the
                ' Characters attribute. An empty MaxLength gives -1, and MaxLength="16" gives 16.
                ' A missing attribute or a non-numeric MaxLength throws and ends in the outer
                ' Catch.
                node = doc.DocumentElement.Item("TerminusStrings").ChildNodes.Item(x - 1)
                Dim tmp_string As String = node.InnerText
                Dim tmp_char As Integer = -1
                If node.Attributes.ItemOf("MaxLength").Value <> "" Then
                    tmp_char = Convert.ToInt32(node.Attributes.ItemOf("MaxLength").Value)
                End If
                Dim tmp_charstring As String = node.Attributes.ItemOf("Characters").Value
                ' Reference values always start empty; the Characters text goes in as the fourth
                ' argument, which CopyStringList later reads back as FontVariant.
                Dim tmp_stringValue As New StringValue(tmp_string, "", tmp_char, tmp_charstring)
                ReferenceTerminusList.Add(tmp_stringValue)
            Next

            're-Set all Fields to the default state
            ReferenceBusstopList.Clear()
            'Busstop String Values
            For x = 1 To busstopAmount
                ' Builds the bus stop reference list in the same way as the terminus loop above,
                ' one StringValue per BusstopStrings child in template order.
                node = doc.DocumentElement.Item("BusstopStrings").ChildNodes.Item(x - 1)
                Dim tmp_string As String = node.InnerText
                Dim tmp_char As Integer = -1
                If node.Attributes.ItemOf("MaxLength").Value <> "" Then
                    tmp_char = Convert.ToInt32(node.Attributes.ItemOf("MaxLength").Value)
                End If
                Dim tmp_charstring As String = node.Attributes.ItemOf("Characters").Value
                Dim tmp_stringValue As New StringValue(tmp_string, "", tmp_char, tmp_charstring)
                ReferenceBusstopList.Add(tmp_stringValue)
            Next


            ' A new file has no name or author text yet; only the template name comes from the
            ' template.
            txtName.Text = ""
            txtTemplate.Text = TemplateName
            txtAuthorsText.Text = ""
            ' Both reloads also call ReloadRoutes, so the Routes tab is refilled with the now
            ' empty lists.
            ReloadTermini()
            ReloadBusstops()
            TabControl1.Visible = True

            ChangedSinceSaving = False
            lblSaveChangings.Visible = False

            ' An empty HOFPath marks the file as never saved, which sends
            ' SaveToolStripMenuItem_Click to SaveAs.
            Me.Text = "NewFile1.hof - HOF Creator " & Version
            HOFPath = ""
            mnuSave.Enabled = True
            mnuClose.Enabled = True
            mnuSaveAs.Enabled = True
            mnuDebug.Enabled = True
            FileOpened = True
        Catch ex As Exception
            MessageBox.Show("An error occured while reading the template file. Please make sure that the structure of this file is correct.", _
                            "Reading Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Reads a HOF file as text in Encoding.Default, the system ANSI code page. The first line must
    ''' start with the template header, and the second line names the template file. The template is
    ''' loaded before the body because the number of lines in each terminus and bus stop block comes
    ''' from it. Body markers are matched line by line, and each marker reads a fixed number of
    ''' following lines.
    ''' </summary>
    Private Sub LoadHofFile(ByVal HofFile As String)
        ClearFileData()

        Dim hofStream As System.IO.FileStream = Nothing
        Try
            Dim templatePath, tmpString, tmpAuthorText As String

            'Templatefield-reader:
            Dim TemplateName As String
            Dim moveOn As Boolean

            'Get informations on the terminus-template

            Dim terminusAmount, BusstopAmount As Integer

            ' FileMode.Open throws if the file is missing, and the outer Catch reports it.
            hofStream = New FileStream(HofFile, FileMode.Open, FileAccess.Read)
            terminusAmount = 0
            BusstopAmount = 0
            TemplateName = ""

            tmpAuthorText = ""
            Dim loadStream As New IO.StreamReader(hofStream, System.Text.Encoding.Default)
            ' The second line is always consumed as the template name, even when the header check
            ' below fails and the dialog supplies the path instead. For example, "x.xml" becomes
            ' StartupPath\templates\x.xml.
            tmpString = loadStream.ReadLine
            templatePath = Application.StartupPath & "\templates\" & loadStream.ReadLine
            ' An empty file makes tmpString Nothing, so StartsWith throws into the outer Catch.
            If Not tmpString.StartsWith("#####TEMPLATE FILE#####") Then
                ChooseTemplate.AsError = True
                ChooseTemplate.ShowDialog()
                If ChooseTemplate.DialogResult = Windows.Forms.DialogResult.OK Then
                    templatePath = ChooseTemplate.TemplatePath
                Else
                    Exit Sub
                End If
            End If

            If Not IO.File.Exists(templatePath) = True Then
                MsgBox("Could not open template file." & vbNewLine & _
                        "Please select the template file manually.")
                Dim ofd As New OpenFileDialog
                ofd.Title = "Please select the correct template file."
                ofd.Filter = "XML-Files (*.xml)|*.xml"
                If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                    templatePath = ofd.FileName
                Else
                    Exit Sub
                End If
            End If

            TemplateFile = IO.Path.GetFileName(templatePath)

            Dim doc As New Xml.XmlDocument
            Try
                doc.Load(templatePath)
                Dim node As Xml.XmlNode
                node = doc.DocumentElement

                terminusAmount = node("TerminusStrings").ChildNodes.Count
                BusstopAmount = node("BusstopStrings").ChildNodes.Count
                TemplateName = node("TemplateName").InnerText
            Catch ex As Exception
                MsgBox("An error occured while reading the template file. This problem might be caused because of invalid characters in the file.")
                Exit Sub
            End Try


            ' Every marker test below runs against the same tmpString. After a comment block,
            ' tmpString holds the end marker or the last comment line, and that line is then
            ' tested against the other markers too.
            While Not loadStream.EndOfStream
                tmpString = loadStream.ReadLine
                If tmpString = "#####COMMENT#####" Then
                    moveOn = False
                    ' Without an end marker the comment runs to the end of the file.
                    While moveOn = False And Not loadStream.EndOfStream
                        tmpString = loadStream.ReadLine
                        If tmpString = "#####ENDCOMMENT#####" Then
                            moveOn = True
                            Exit While
                        End If
                        tmpAuthorText &= tmpString & vbNewLine
                    End While
                    ' Drops the final vbNewLine, which is two characters. For example, lines "a"
                    ' and "b" collect as "a" CR LF "b" CR LF and end as "a" CR LF "b".
                    If tmpAuthorText.Length >= 2 Then tmpAuthorText = tmpAuthorText.Remove(tmpAuthorText.Length - 2, 2)
                End If
                ' Contains matches the marker anywhere in the line; the value is always the next
                ' line.
                If tmpString.Contains("[name]") Then
                    'This Line contains the Name of the HOF
                    HOFName = loadStream.ReadLine
                End If
                ' ServiceTrip stores a terminus name, which ReloadTermini later selects in
                ' cboServiceTrip.
                If tmpString.Contains("[servicetrip]") Then
                    'This line contains the servicetrip termini
                    ServiceTrip = loadStream.ReadLine
                End If

                ' Trim lets the markers carry surrounding spaces. Both terminus markers share one
                ' layout and differ only in the AllExit flag taken from the suffix.
                If tmpString.Trim = "[addterminus]" Or tmpString.Trim = "[addterminus_allexit]" Then
                    Dim tmp_IBIScode, tmp_name, readChars As String

                    tmp_IBIScode = loadStream.ReadLine
                    tmp_name = loadStream.ReadLine
                    Dim tmp_stringList As New List(Of StringValue)
                    Dim x As Integer
                    Dim node As Xml.XmlNode
                    ' Each terminus block holds its IBIS code, its name and then exactly
                    ' terminusAmount lines, one per TerminusStrings entry in template order. A
                    ' template with a different entry count shifts every later line, so the file
                    ' and template must match.
                    For x = 1 To terminusAmount
                        readChars = loadStream.ReadLine
                        ' Line x of the block is paired with template entry x, so the template
                        ' supplies label, MaxLength and Characters while the file supplies only
                        ' the value.
                        node = doc.DocumentElement.Item("TerminusStrings").ChildNodes.Item(x - 1)
                        Dim tmp_string As String = node.InnerText
                        Dim tmp_char As Integer = -1
                        If node.Attributes.ItemOf("MaxLength").Value <> "" Then
                            tmp_char = Convert.ToInt32(node.Attributes.ItemOf("MaxLength").Value)
                        End If
                        Dim tmp_charstring As String = node.Attributes.ItemOf("Characters").Value
                        Dim tmp_stringValue As New StringValue(tmp_string, readChars, tmp_char, tmp_charstring)
                        tmp_stringList.Add(tmp_stringValue)
                    Next
                    Dim AllExit As Boolean = False
                    If tmpString.Contains("_allexit]") Then
                        AllExit = True
                    End If
                    Dim terminus As New Terminus(tmp_name, tmp_IBIScode, AllExit, tmp_stringList)
                    Termini.Add(terminus)
                End If

                ' A bus stop block is its name followed by exactly BusstopAmount value lines,
                ' paired with BusstopStrings entries by position just as termini are.
                If tmpString.Trim = "[addbusstop]" Then
                    Dim tmp_busstopName As String
                    tmp_busstopName = loadStream.ReadLine
                    Dim tmp_busstopStrings As New List(Of StringValue)
                    Dim readChars2 As String
                    Dim x As Integer
                    Dim node As Xml.XmlNode
                    For x = 1 To BusstopAmount
                        readChars2 = loadStream.ReadLine
                        node = doc.DocumentElement.Item("BusstopStrings").ChildNodes.Item(x - 1)
                        Dim tmp_string As String = node.InnerText
                        Dim tmp_char As Integer = -1
                        If node.Attributes.ItemOf("MaxLength").Value <> "" Then
                            tmp_char = Convert.ToInt32(node.Attributes.ItemOf("MaxLength").Value)
                        End If
                        Dim tmp_charstring As String = node.Attributes.ItemOf("Characters").Value
                        Dim tmp_stringValue As New StringValue(tmp_string, readChars2, tmp_char, tmp_charstring)
                        tmp_busstopStrings.Add(tmp_stringValue)
                    Next

                    Dim newBusstop As New Busstop(tmp_busstopName, tmp_busstopStrings)
                    BusStops.Add(newBusstop)
                End If

                ' A route block holds the line-and-route code, one skipped line and the
                ' destination code. Lines are then skipped up to the stop-list marker, which is
                ' followed by a stop count and that many stop names.
                If tmpString.StartsWith("[infosystem_trip]") Then
                    'New Route is added:
                    Dim tmp_lineAndRouteCode As String = loadStream.ReadLine
                    loadStream.ReadLine() 'Line for pattern number, although now within route number
                    Dim tmp_destinationCode As String = loadStream.ReadLine
                    Dim tmp_routeIndexList As New List(Of Integer)
                    Dim startReading As Boolean = False
                    Dim stopAmount As Integer
                    While startReading = False
                        If loadStream.ReadLine.StartsWith("[infosystem_busstop_list]") Then startReading = True
                    End While

                    ' A count that is not a number throws into the outer Catch and aborts the
                    ' whole load.
                    stopAmount = Convert.ToInt32(loadStream.ReadLine)
                    Dim x As Integer
                    Dim tmp_busstopName As String
                    For x = 1 To stopAmount
                        tmp_busstopName = loadStream.ReadLine
                        ' Stop names become indices by exact match against the stops read so far,
                        ' so stops must come before routes in the file. A name with no match adds
                        ' nothing; a name matching several stops adds each index, so with BusStops
                        ' A, B, A the name A adds 0 and 2.
                        For z = 0 To BusStops.Count - 1
                            If BusStops.Item(z).BusStop = tmp_busstopName Then tmp_routeIndexList.Add(z)
                        Next
                    Next

                    'Create new instance of Route-Object
                    Dim newRoute As New Route(tmp_lineAndRouteCode, tmp_destinationCode, tmp_routeIndexList)
                    Routes.Add(newRoute)
                End If
            End While
            loadStream.Close()
            hofStream.Close()

            ' After the body is read, the reference lists are rebuilt from the same template,
            ' exactly as CreateHofFile does, so termini and stops added later get matching
            ' strings.
            ReferenceTerminusList.Clear()
            For x = 1 To terminusAmount
                Dim node As Xml.XmlNode
                node = doc.DocumentElement.Item("TerminusStrings").ChildNodes.Item(x - 1)
                Dim tmp_string As String = node.InnerText
                Dim tmp_char As Integer = -1
                If node.Attributes.ItemOf("MaxLength").Value <> "" Then
                    tmp_char = Convert.ToInt32(node.Attributes.ItemOf("MaxLength").Value)
                End If
                Dim tmp_charstring As String = node.Attributes.ItemOf("Characters").Value
                Dim tmp_stringValue As New StringValue(tmp_string, "", tmp_char, tmp_charstring)
                ReferenceTerminusList.Add(tmp_stringValue)
            Next

            're-Set all Fields to the default state
            ReferenceBusstopList.Clear()
            For x = 1 To BusstopAmount
                Dim node As Xml.XmlNode
                node = doc.DocumentElement.Item("BusstopStrings").ChildNodes.Item(x - 1)
                Dim tmp_string As String = node.InnerText
                Dim tmp_char As Integer = -1
                If node.Attributes.ItemOf("MaxLength").Value <> "" Then
                    tmp_char = Convert.ToInt32(node.Attributes.ItemOf("MaxLength").Value)
                End If
                Dim tmp_charstring As String = node.Attributes.ItemOf("Characters").Value
                Dim tmp_stringValue As New StringValue(tmp_string, "", tmp_char, tmp_charstring)
                ReferenceBusstopList.Add(tmp_stringValue)
            Next


            ' --- Fill the Listboxes and Lists itself with items ---
            'Fill the Listbox with the Termini
            txtName.Text = HOFName
            txtTemplate.Text = TemplateName
            txtAuthorsText.Text = tmpAuthorText
            ' ReloadTermini and ReloadBusstops each call ReloadRoutes already; the explicit call
            ' runs once both lists are filled.
            ReloadTermini()
            ReloadBusstops()
            ReloadRoutes()
            TabControl1.Visible = True
            ' Cleared after the reloads, because selecting the service trip in cboServiceTrip
            ' during ReloadTermini runs its handler, which marks the file as changed.
            ChangedSinceSaving = False
            lblSaveChangings.Visible = False
            ' With HOFPath set, a later save writes back to the same file.
            HOFPath = HofFile
            Me.Text = Path.GetFileName(HofFile) & " - HOF Creator " & Version
            'Now: unlock fields and ready to work
            mnuSave.Enabled = True
            mnuClose.Enabled = True
            mnuSaveAs.Enabled = True
            mnuDebug.Enabled = True
            FileOpened = True
        Catch ex As Exception
            MessageBox.Show("An error occured while reading the selected HOF file. Please make sure that the structure of this file is correct.", _
                            "Reading Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' An early Exit Sub or an error closes the file too.
            If hofStream IsNot Nothing Then hofStream.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Shared with cmdNFOpen. The warning appears whenever any file is open, whether or not it has
    ''' changed. The current data is cleared only once a file is chosen, inside LoadHofFile.
    ''' </summary>
    Private Sub OpenHOFToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenHOFToolStripMenuItem.Click, cmdNFOpen.Click
        If FileOpened = True Then
            'FileOpened-Variable set
            If MessageBox.Show("You are currently editing a HOF file, recent changes will not be saved if you open " & _
                               "another file. Do you want to continue though?", "File Opened", _
                               MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        'Choose file to open, after it was chosen, delete all current data

        Dim openDialog As New OpenFileDialog
        openDialog.Title = "Please select the HOF file to open."
        openDialog.Filter = "HOF Files (*.hof)|*.hof"
        If openDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LoadHofFile(openDialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the terminus list and the service-trip choices from Termini in list order.
    ''' Assigning SelectedIndex runs listTermini_SelectedIndexChanged, which copies the index back
    ''' and loads or cleans the fields.
    ''' </summary>
    Private Sub ReloadTermini()
        'Fills the Terminus-ListBox with the current terminus-data (names)
        listTermini.Items.Clear()
        cboServiceTrip.Items.Clear()
        CleanTerminusFields()

        For Each terminus As Terminus In Termini
            listTermini.Items.Add(terminus.Name)
            cboServiceTrip.Items.Add(terminus.Name)
        Next

        listTermini.SelectedIndex = LastTerminiIndex

        Try
            ' ServiceTrip may name no current terminus or be Nothing; any exception from the
            ' assignment is swallowed so the reload goes on.
            cboServiceTrip.SelectedItem = ServiceTrip
        Catch ex As Exception

        End Try

        ReloadRoutes()

        ' Fills the fields again for a selected terminus, because CleanTerminusFields above
        ' emptied them.
        If LastTerminiIndex > -1 Then LoadTerminusFields()

    End Sub

    Private Sub CleanTerminusFields()
        'Cleans all fields that contain data about the terminus
        lvTerminusStrings.Items.Clear()
        txtTerminusName.Text = ""
        txtTerminusIBISCode.Text = ""
        ' Setting Checked here runs checkTerminusAllExit_CheckedChanged.
        checkTerminusAllExit.Checked = False
        grpTerminusEdit.Enabled = False
        cmdRemoveTerminus.Enabled = False
        cmdTermDown.Enabled = False
        cmdTermUp.Enabled = False
    End Sub

    ''' <summary>
    ''' The up and down buttons follow the position in Termini. With three termini, index 0 allows
    ''' only down and index 2 allows only up. The terminus comes from LastTerminiIndex while the
    ''' guard reads SelectedIndex; listTermini_SelectedIndexChanged keeps the two equal.
    ''' </summary>
    Private Sub LoadTerminusFields()
        'Load Terminus information into the fields if a terminus is selected - otherwise jump to the cleanTerminusFields-Sub
        If listTermini.SelectedIndex < 0 Then
            CleanTerminusFields()
            Exit Sub
        Else
            cmdRemoveTerminus.Enabled = True
            If LastTerminiIndex < Termini.Count - 1 Then
                cmdTermDown.Enabled = True
            Else
                cmdTermDown.Enabled = False
            End If
            If LastTerminiIndex > 0 Then
                cmdTermUp.Enabled = True
            Else
                cmdTermUp.Enabled = False
            End If
            'Select the current terminus:
            Dim CurrentTerminus As Terminus = Termini.Item(LastTerminiIndex)

            txtTerminusName.Text = CurrentTerminus.Name
            txtTerminusIBISCode.Text = CurrentTerminus.IBISCode
            checkTerminusAllExit.Checked = CurrentTerminus.AllExit

            'Read in all supportFields
            lvTerminusStrings.Items.Clear()
            ' Builds one row per string in StringList order: the label in column 0 and the value
            ' in a monospace column 1. Handlers map a row number straight back to its StringList
            ' position.
            For Each val As StringValue In CurrentTerminus.StringList
                Dim lvi As ListViewItem
                Dim lvieTmp() As String = {val.StringProperty, val.Value}
                lvi = New ListViewItem(lvieTmp)
                lvi.UseItemStyleForSubItems = False
                lvi.SubItems(1).Font = New Font("Lucida Console", 9, FontStyle.Regular)
                lvi.SubItems(0).ForeColor = Color.SteelBlue
                lvTerminusStrings.Items.Add(lvi)
            Next
            lvTerminusStrings.Focus()
            grpTerminusEdit.Enabled = True
        End If
    End Sub

    Private Sub ReloadBusstops()
        'Fills the BusstopList with all Busstops
        listBusstops.Items.Clear()
        CleanBusstopFields()
        For Each stop_ As Busstop In BusStops
            listBusstops.Items.Add(stop_.BusStop)
        Next
        listBusstops.SelectedIndex = LastStopIndex
        ReloadRoutes()
    End Sub

    Private Sub LoadBusstopFields()
        'Loads all field with busstop information
        If listBusstops.SelectedIndex < 0 Then CleanBusstopFields() : Exit Sub
        cmdRemoveBusstop.Enabled = True
        If LastStopIndex < BusStops.Count - 1 Then
            cmdStopDown.Enabled = True
        Else
            cmdStopDown.Enabled = False
        End If
        If LastStopIndex > 0 Then
            cmdStopUp.Enabled = True
        Else
            cmdStopUp.Enabled = False
        End If
        Dim currentStop As Busstop = BusStops.Item(LastStopIndex)

        txtBusstopName.Text = currentStop.BusStop

        lviBusstopStringValues.Items.Clear()
        For Each val As StringValue In currentStop.StringList
            Dim lvi As ListViewItem
            Dim lvieTmp() As String = {val.StringProperty, val.Value}
            lvi = New ListViewItem(lvieTmp)
            lvi.UseItemStyleForSubItems = False
            lvi.SubItems(1).Font = New Font("Lucida Console", 9, FontStyle.Regular)
            lvi.SubItems(0).ForeColor = Color.SteelBlue
            lviBusstopStringValues.Items.Add(lvi)
        Next
        lviBusstopStringValues.Focus()
        grpBusstop.Enabled = True

    End Sub

    Private Sub CleanBusstopFields()
        cmdRemoveBusstop.Enabled = False
        cmdStopDown.Enabled = False
        cmdStopUp.Enabled = False
        lviBusstopStringValues.Items.Clear()
        txtBusstopName.Text = ""
        grpBusstop.Enabled = False
    End Sub

    Private Sub listTermini_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listTermini.SelectedIndexChanged
        ' Keeps LastTerminiIndex equal to the list selection, since every edit handler indexes
        ' Termini with it.
        LastTerminiIndex = listTermini.SelectedIndex
        If LastTerminiIndex > -1 Then LoadTerminusFields() Else CleanTerminusFields()
    End Sub

    Private Sub lvTerminusStrings_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTerminusStrings.ItemActivate
        If lvTerminusStrings.SelectedIndices.Count < 1 Then Exit Sub

        ' ItemActivate fires on double-click or Enter. The fields are rebuilt only when the dialog
        ' was accepted, because EditStringValue writes into the StringValue itself.
        If EditStringValue(Termini.Item(LastTerminiIndex).StringList.Item(lvTerminusStrings.SelectedIndices.Item(0))) Then LoadTerminusFields()
    End Sub

    Private Sub linkTerminusAssist_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkTerminusAssist.LinkClicked
        'Prints out all Strings of the current Terminus chained into each other - so the user can edit them correctly
        For Each currentString As StringValue In Termini.Item(LastTerminiIndex).StringList
            ' Cancelling one dialog ends the walk; values already accepted stay.
            If Not EditStringValue(currentString) Then Exit For
        Next
        LoadTerminusFields()
    End Sub

    Private Sub cboServiceTrip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboServiceTrip.SelectedIndexChanged
        'Sets the ServiceTrip Variable to the new value
        ServiceTrip = cboServiceTrip.SelectedItem
        ChangedSinceSaving = True
        lblSaveChangings.Visible = True
    End Sub

    Private Sub txtTerminusName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTerminusName.KeyDown
        ' Moving focus away commits the text through txtTerminusName_LostFocus.
        If e.KeyCode = Keys.Return Then lvTerminusStrings.Focus()
    End Sub

    ''' <summary>
    ''' Writes the name into the selected terminus. With no selection, Termini(-1) throws and the
    ''' catch ignores it. It marks the file changed even when the text is unchanged. ReloadTermini
    ''' then refreshes every list that shows terminus names.
    ''' </summary>
    Private Sub txtTerminusName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTerminusName.LostFocus
        Try
            Termini(LastTerminiIndex).Name = txtTerminusName.Text
            ChangedSinceSaving = True
            lblSaveChangings.Visible = True
            ReloadTermini()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtTerminusIBISCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTerminusIBISCode.KeyDown
        If e.KeyCode = Keys.Return Then lvTerminusStrings.Focus()
    End Sub

    Private Sub txtTerminusIBISCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTerminusIBISCode.LostFocus
        Try
            ' Routes find their terminus by this code in LoadRouteFields, so a route whose
            ' DestinationCode no longer matches any terminus shows no terminus.
            Termini(LastTerminiIndex).IBISCode = txtTerminusIBISCode.Text
            ChangedSinceSaving = True
            lblSaveChangings.Visible = True
            LoadTerminusFields()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub checkTerminusAllExit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkTerminusAllExit.CheckedChanged
        Try
            ' This handler also runs when LoadTerminusFields or CleanTerminusFields set Checked
            ' from code. CleanTerminusFields runs with no terminus selected in the list, so nothing
            ' is written then. The value from LoadTerminusFields is the one just read, so it changes
            ' nothing and does not mark the file as changed.
            If listTermini.SelectedIndex < 0 Then Exit Sub
            ' Compared before assigning, so only a real change marks the file as changed.
            If Termini(LastTerminiIndex).AllExit <> checkTerminusAllExit.Checked Then MarkChanged()
            Termini(LastTerminiIndex).AllExit = checkTerminusAllExit.Checked
            LoadTerminusFields()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Shared with cmdNFNew.
    ''' </summary>
    Private Sub CreateNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateNewToolStripMenuItem.Click, cmdNFNew.Click
        CreateHofFile()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' A new file has no path yet, so it goes to Save As.
        If String.IsNullOrEmpty(HOFPath) Then
            SaveAs()
        ElseIf Not SaveHOF(HOFPath) Then
            MessageBox.Show("The file could not be saved.", "Saving Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        SaveAs()
    End Sub

    Private Sub DebugWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDebug.Click
        ' The debug window stays open beside the main window and closes with it.
        Debug.Owner = Me
        Debug.Show()
        Debug.Activate()
    End Sub

    ''' <summary>
    ''' Asks only when ChangedSinceSaving is set, then returns to the no-file state that Form1_Load
    ''' sets up, with the file menus disabled and HOFPath empty.
    ''' </summary>
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        If ChangedSinceSaving = True Then
            If MessageBox.Show("Recent changes of this HOF file will not be saved if you close it. Do you want to continue though?", _
                               "File Opened", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        ClearFileData()
        ChangedSinceSaving = False
        lblSaveChangings.Visible = False
        mnuSave.Enabled = False
        mnuClose.Enabled = False
        mnuSaveAs.Enabled = False
        mnuDebug.Enabled = False
        FileOpened = False
        HOFPath = ""
        Me.Text = "HOF Creator " & Version
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' The debug window belongs to the main window and is closed with it, so the program ends.
        For Each ownedWindow As Form In Me.OwnedForms
            ownedWindow.Close()
        Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stops itself after hiding lblSaveDone, so each start of the timer gives one tick.
    ''' </summary>
    Private Sub timerHideSaved_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerHideSaved.Tick
        lblSaveDone.Visible = False
        timerHideSaved.Stop()
    End Sub

    Private Sub timerEraseCtrl_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerEraseCtrl.Tick
        ' A KeyUp that never arrives (the key released in another window) would otherwise leave the
        ' flags set.
        ControlPressed = False
        ShiftPressed = False
    End Sub

    ''' <summary>
    ''' Toggles the menu check and turns every tooltip of tipExplanations on or off with it.
    ''' </summary>
    Private Sub ShowTipOnFieldsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowTipOnFieldsToolStripMenuItem.Click
        ShowTipOnFieldsToolStripMenuItem.Checked = Not ShowTipOnFieldsToolStripMenuItem.Checked
        tipExplanations.Active = ShowTipOnFieldsToolStripMenuItem.Checked
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MessageBox.Show("HOF Creator" & vbNewLine & "Version " & Version, "About", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub DevelopersWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DevelopersWebsiteToolStripMenuItem.Click
        ' Process.Start with a web address opens it with the system's default handler.
        Process.Start("http://www.busdisplay.example")
    End Sub

    Private Sub OMSIWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OMSIWebsiteToolStripMenuItem.Click
        Process.Start("http://www.bus-simulator.example")
    End Sub

    Private Sub OMSIForumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OMSIForumToolStripMenuItem.Click
        Process.Start("http://forum.bus-simulator.example")
    End Sub

    ' --- Termini tab ---

    Private Function CopyStringList(ByVal referenceList As List(Of StringValue)) As List(Of StringValue)
        'Gives a new item its own empty value for each string of the template
        Dim newList As New List(Of StringValue)
        For Each refString As StringValue In referenceList
            ' Each copy keeps the label, MaxChar and FontVariant of its reference entry but gets
            ' an empty value and a new object. Editing one item therefore never touches another
            ' item or the reference list.
            newList.Add(New StringValue(refString.StringProperty, "", refString.MaxChar, refString.FontVariant))
        Next
        Return newList
    End Function

    ''' <summary>
    ''' Exchanges two entries in place without checking bounds; callers only pass indices that the
    ''' enabled buttons allow.
    ''' </summary>
    Private Sub Swap(Of T)(ByVal list As List(Of T), ByVal first As Integer, ByVal second As Integer)
        Dim item As T = list(first)
        list(first) = list(second)
        list(second) = item
    End Sub

    ''' <summary>
    ''' Every edit path that should count as unsaved calls this, and the unsaved-changes label is
    ''' shown with the flag.
    ''' </summary>
    Private Sub MarkChanged()
        ChangedSinceSaving = True
        lblSaveChangings.Visible = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A new terminus gets a placeholder name, an empty IBIS code and one empty value per
        ' template string. Setting LastTerminiIndex before the reload selects it.
        Termini.Add(New Terminus("<New Terminus>", "", False, CopyStringList(ReferenceTerminusList)))
        LastTerminiIndex = Termini.Count - 1
        MarkChanged()
        ReloadTermini()
    End Sub

    Private Sub cmdRemoveTerminus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveTerminus.Click
        ' Routes name termini by IBIS code, not by index, so removing a terminus needs no route
        ' rewrite.
        Termini.RemoveAt(LastTerminiIndex)
        LastTerminiIndex = -1
        MarkChanged()
        ReloadTermini()
    End Sub

    Private Sub MoveTerminus(ByVal target As Integer)
        ' The target is always the neighbour. For example, moving index 2 up swaps entries 2 and 1
        ' and leaves index 1 selected.
        Swap(Termini, LastTerminiIndex, target)
        LastTerminiIndex = target
        MarkChanged()
        ReloadTermini()
    End Sub

    Private Sub cmdTermUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTermUp.Click
        MoveTerminus(LastTerminiIndex - 1)
    End Sub

    Private Sub cmdTermDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTermDown.Click
        MoveTerminus(LastTerminiIndex + 1)
    End Sub

    ' --- Bus Stops tab ---

    Private Sub cmdAddBusstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddBusstop.Click
        ' A new stop gets a placeholder name and an empty value for each template string, and it
        ' is selected by the reload.
        BusStops.Add(New Busstop("<New Bus Stop>", CopyStringList(ReferenceBusstopList)))
        LastStopIndex = BusStops.Count - 1
        MarkChanged()
        ReloadBusstops()
    End Sub

    Private Sub cmdRemoveBusstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveBusstop.Click
        ' Route.Stations holds indices into BusStops: every route drops the removed stop, and the
        ' stops behind it move down by one.
        Dim removed As Integer = LastStopIndex
        ' Stations 0, 2, 3, 2 with stop 2 removed become 0, 3, and then 0, 2 after the shift, so
        ' each index still names the same stop.
        For Each r As Route In Routes
            r.Stations.RemoveAll(Function(index) index = removed)
            For k As Integer = 0 To r.Stations.Count - 1
                If r.Stations(k) > removed Then r.Stations(k) -= 1
            Next
        Next
        BusStops.RemoveAt(removed)
        LastStopIndex = -1
        MarkChanged()
        ReloadBusstops()
    End Sub

    Private Sub MoveBusstop(ByVal target As Integer)
        ' The routes follow the two stops to their new indices.
        For Each r As Route In Routes
            For k As Integer = 0 To r.Stations.Count - 1
                If r.Stations(k) = LastStopIndex Then
                    r.Stations(k) = target
                ElseIf r.Stations(k) = target Then
                    r.Stations(k) = LastStopIndex
                End If
            Next
        Next
        Swap(BusStops, LastStopIndex, target)
        LastStopIndex = target
        MarkChanged()
        ReloadBusstops()
    End Sub

    Private Sub cmdStopUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopUp.Click
        MoveBusstop(LastStopIndex - 1)
    End Sub

    Private Sub cmdStopDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopDown.Click
        MoveBusstop(LastStopIndex + 1)
    End Sub

    Private Sub listBusstops_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listBusstops.SelectedIndexChanged
        ' Keeps LastStopIndex equal to the list selection, since the edit handlers index BusStops
        ' with it.
        LastStopIndex = listBusstops.SelectedIndex
        If LastStopIndex > -1 Then LoadBusstopFields() Else CleanBusstopFields()
    End Sub

    Private Sub txtBusstopName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBusstopName.KeyDown
        ' Moving focus away commits the name through txtBusstopName_LostFocus.
        If e.KeyCode = Keys.Return Then lviBusstopStringValues.Focus()
    End Sub

    ''' <summary>
    ''' Routes store stop indices, so a rename needs no route rewrite; ReloadBusstops also refreshes
    ''' the route lists through ReloadRoutes. With no stop selected, BusStops(-1) throws and the
    ''' catch ignores it.
    ''' </summary>
    Private Sub txtBusstopName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBusstopName.LostFocus
        Try
            BusStops(LastStopIndex).BusStop = txtBusstopName.Text
            MarkChanged()
            ReloadBusstops()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the modal StringEdit dialog with the value, FontVariant, label and character limit.
    ''' The return value tells callers whether to refresh or stop a walk. An accepted dialog marks
    ''' the file changed even when the value is the same.
    ''' </summary>
    Private Function EditStringValue(ByVal currentString As StringValue) As Boolean
        'Shows the string in the Edit String Value dialog and keeps the value the user accepts
        StringEdit.Value = currentString.Value
        StringEdit.FontVariant = currentString.FontVariant
        StringEdit.CurrentString = currentString.StringProperty
        StringEdit.CharacterAmount = currentString.MaxChar
        StringEdit.ShowDialog()
        If StringEdit.DialogResult <> Windows.Forms.DialogResult.OK Then Return False
        MarkChanged()
        currentString.Value = StringEdit.Value
        Return True
    End Function

    Private Sub lviBusstopStringValues_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lviBusstopStringValues.ItemActivate
        If lviBusstopStringValues.SelectedIndices.Count < 1 Then Exit Sub
        If EditStringValue(BusStops.Item(LastStopIndex).StringList.Item(lviBusstopStringValues.SelectedIndices.Item(0))) Then LoadBusstopFields()
    End Sub

    Private Sub linkStopAssist_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkStopAssist.LinkClicked
        'Walks all strings of the current bus stop, as linkTerminusAssist_LinkClicked does
        For Each currentString As StringValue In BusStops.Item(LastStopIndex).StringList
            If Not EditStringValue(currentString) Then Exit For
        Next
        LoadBusstopFields()
    End Sub

    ' --- Routes tab ---

    Private Sub ReloadRoutes()
        'Fills the Routes tab with the current routes, termini and bus stops, keeping the selections
        Dim selectedRoute As Integer = LastRouteIndex
        Dim selectedAvStop As Integer = AVStopIndex
        ' Clearing a list that has a selection fires its SelectedIndexChanged handler, which would
        ' set LastRouteIndex and AVStopIndex to -1. The copies taken above restore them.
        listRoutes.Items.Clear()
        cboRouteTerminus.Items.Clear()
        listAvStops.Items.Clear()

        For i As Integer = 0 To Routes.Count - 1
            listRoutes.Items.Add(GetRouteTitle(i))
        Next
        For Each terminus As Terminus In Termini
            cboRouteTerminus.Items.Add(terminus.Name)
        Next
        For Each stop_ As Busstop In BusStops
            listAvStops.Items.Add(stop_.BusStop)
        Next

        ' Clears the available-stop choice when it now points past the end. For example, with four
        ' stops left after one was removed, an old index of 4 becomes -1. The route index is not
        ' checked here; the remove handler sets it to -1 itself.
        If selectedAvStop >= listAvStops.Items.Count Then selectedAvStop = -1
        listAvStops.SelectedIndex = selectedAvStop
        AVStopIndex = selectedAvStop
        LastRouteIndex = selectedRoute
        ' Assigning SelectedIndex runs listRoutes_SelectedIndexChanged, which loads the fields;
        ' the call below loads them again when the index did not change.
        listRoutes.SelectedIndex = selectedRoute
        LoadRouteFields()
    End Sub

    ''' <summary>
    ''' Shows the selected route or locks empty fields. FindIndex returns -1 when no terminus has
    ''' the route's DestinationCode, which clears the combo. Each station index is shown as that
    ''' stop's name.
    ''' </summary>
    Private Sub LoadRouteFields()
        'Shows the selected route in the fields, or cleans and locks them when no route is selected
        listRouteStops.Items.Clear()
        If LastRouteIndex < 0 Then
            txtLine.Text = ""
            txtRoute.Text = ""
            cboRouteTerminus.SelectedIndex = -1
            grpRouteEdit.Enabled = False
            cmdRouteRemove.Enabled = False
        Else
            Dim currentRoute As Route = Routes.Item(LastRouteIndex)
            txtLine.Text = currentRoute.Line
            txtRoute.Text = currentRoute.RouteNumber
            cboRouteTerminus.SelectedIndex = Termini.FindIndex(Function(t) t.IBISCode = currentRoute.DestinationCode)
            For Each bsindex As Integer In currentRoute.Stations
                listRouteStops.Items.Add(BusStops(bsindex).BusStop)
            Next
            grpRouteEdit.Enabled = True
            cmdRouteRemove.Enabled = True
        End If
        ' Called directly so the stop buttons match the refilled list, in which nothing is
        ' selected.
        listRouteStops_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub listRoutes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listRoutes.SelectedIndexChanged
        LastRouteIndex = listRoutes.SelectedIndex
        LoadRouteFields()
    End Sub

    Private Sub cmdRouteAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRouteAdd.Click
        ' A new route starts with empty line, route number and destination and no stops, and the
        ' reload selects it.
        Routes.Add(New Route("", "", New List(Of Integer)))
        LastRouteIndex = Routes.Count - 1
        MarkChanged()
        ReloadRoutes()
    End Sub

    Private Sub cmdRouteRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRouteRemove.Click
        Routes.RemoveAt(LastRouteIndex)
        LastRouteIndex = -1
        MarkChanged()
        ReloadRoutes()
    End Sub

    ''' <summary>
    ''' Shared by txtLine and txtRoute.
    ''' </summary>
    Private Sub txtLine_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLine.KeyDown, txtRoute.KeyDown
        ' Moving focus away commits the value through txtLine_LostFocus.
        If e.KeyCode = Keys.Return Then listAvStops.Focus()
    End Sub

    ''' <summary>
    ''' Either box losing focus stores both boxes into the selected route, and the reload refreshes
    ''' the route's title in listRoutes. With no route selected, Routes(-1) throws and the catch
    ''' ignores it.
    ''' </summary>
    Private Sub txtLine_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLine.LostFocus, txtRoute.LostFocus
        Try
            Routes(LastRouteIndex).Line = txtLine.Text
            Routes(LastRouteIndex).RouteNumber = txtRoute.Text
            MarkChanged()
            ReloadRoutes()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboRouteTerminus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRouteTerminus.SelectedIndexChanged
        ' LoadRouteFields selects the route's own terminus, which changes nothing.
        If LastRouteIndex < 0 Or cboRouteTerminus.SelectedIndex < 0 Then Exit Sub
        ' The combo was filled in Termini order, so its index is also the Termini index.
        Dim destinationCode As String = Termini(cboRouteTerminus.SelectedIndex).IBISCode
        If Routes(LastRouteIndex).DestinationCode <> destinationCode Then
            Routes(LastRouteIndex).DestinationCode = destinationCode
            MarkChanged()
        End If
    End Sub

    Private Sub listAvStops_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listAvStops.SelectedIndexChanged
        AVStopIndex = listAvStops.SelectedIndex
    End Sub

    Private Sub listAvStops_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listAvStops.KeyDown
        ' Enter adds the highlighted stop, just as the add button does.
        If e.KeyCode = Keys.Return Then cmdAddStopToRoute_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' ReloadRoutes rebuilds listRouteStops, which loses its selection, so the given index is
    ''' applied afterwards; -1 leaves nothing selected. The assignment runs
    ''' listRouteStops_SelectedIndexChanged, which updates the buttons.
    ''' </summary>
    Private Sub ReloadRouteStops(ByVal selectedStop As Integer)
        'Shows the changed stops of the current route and selects the given one
        MarkChanged()
        ReloadRoutes()
        listRouteStops.SelectedIndex = selectedStop
    End Sub

    Private Sub cmdAddStopToRoute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddStopToRoute.Click
        If AVStopIndex < 0 Then Exit Sub
        ' Appends the stop's index in BusStops; the same stop may appear more than once in a
        ' route.
        Routes(LastRouteIndex).Stations.Add(AVStopIndex)
        ReloadRouteStops(-1)
    End Sub

    Private Sub listRouteStops_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listRouteStops.SelectedIndexChanged
        ' The first stop cannot move up and the last cannot move down.
        Dim selectedStop As Integer = listRouteStops.SelectedIndex
        ' With four stops, selecting the last one enables remove and up but not down; with nothing
        ' selected, all three stay off.
        cmdRouteStopRemove.Enabled = selectedStop > -1
        cmdRouteStopUp.Enabled = selectedStop > 0
        cmdRouteStopDown.Enabled = selectedStop > -1 And selectedStop < listRouteStops.Items.Count - 1
    End Sub

    Private Sub cmdRouteStopRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRouteStopRemove.Click
        ' Removes by position in the route, not by stop index: in stations 5, 7, 5, removing the
        ' entry at position 2 leaves 5, 7.
        Routes(LastRouteIndex).Stations.RemoveAt(listRouteStops.SelectedIndex)
        ReloadRouteStops(-1)
    End Sub

    Private Sub cmdRouteStopUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRouteStopUp.Click
        Dim selectedStop As Integer = listRouteStops.SelectedIndex
        ' Swaps two positions in the route and keeps the moved stop selected. For example,
        ' stations 5, 7, 9 with position 2 moved up become 5, 9, 7 with position 1 selected.
        Swap(Routes(LastRouteIndex).Stations, selectedStop, selectedStop - 1)
        ReloadRouteStops(selectedStop - 1)
    End Sub

    Private Sub cmdRouteStopDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRouteStopDown.Click
        Dim selectedStop As Integer = listRouteStops.SelectedIndex
        ' The mirror of moving up: the down button is enabled only below the last position, so
        ' selectedStop + 1 stays in range.
        Swap(Routes(LastRouteIndex).Stations, selectedStop, selectedStop + 1)
        ReloadRouteStops(selectedStop + 1)
    End Sub

End Class
