Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl and Shift are tracked as flags between KeyDown and KeyUp, because the letter key
        ' arrives in its own KeyDown event. Ctrl+S saves, Ctrl+Shift+S saves as.
        If e.KeyCode = Keys.ControlKey Then ControlPressed = True
        If e.KeyCode = Keys.ShiftKey Then ShiftPressed = True
        If e.KeyCode = Keys.S And ControlPressed = True Then
            If ShiftPressed = True Then
                mnuSaveAs_Click(Nothing, Nothing)
            Else
                SaveToolStripMenuItem_Click(Nothing, Nothing)
            End If
        End If
        If e.KeyCode = Keys.N And ControlPressed = True Then CreateNewToolStripMenuItem_Click(Nothing, Nothing)
        If e.KeyCode = Keys.O And ControlPressed = True Then OpenHOFToolStripMenuItem_Click(Nothing, Nothing)
        ' mnuDebug is enabled only once a file has been created or loaded, so F5 does nothing
        ' before that.
        If e.KeyCode = Keys.F5 And mnuDebug.Enabled = True Then DebugWindowToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub Form1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.ControlKey Then ControlPressed = False
        If e.KeyCode = Keys.ShiftKey Then ShiftPressed = False
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "HOF Creator " & Version
        TabControl1.Visible = False
        FileOpened = False
        ' Designer-added items need UseItemStyleForSubItems = False, otherwise the sub-item colour
        ' and font set here are not applied.
        For Each lvi As ListViewItem In lvTerminusStrings.Items
            lvi.UseItemStyleForSubItems = False
            lvi.SubItems(0).ForeColor = Color.SteelBlue
            lvi.SubItems(1).Font = New Font("Lucida Console", 9, FontStyle.Regular)
        Next
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Process.Start("http://www.busdisplay.example")
    End Sub

    Private Sub CreateHofFile()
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

        Try 'Open new HOF File

            Dim doc As New Xml.XmlDocument
            Dim templatePath As String
            Dim TemplateName As String = ""
            Dim terminusAmount, busstopAmount As Integer
            Dim x As Integer
            Dim node As Xml.XmlNode
            Dim ReadChars As String
            Dim ofd As OpenFileDialog

            busstopAmount = 0
            terminusAmount = 0

            ' False marks a normal new-file request. LoadHofFile sets True when a file lacks the
            ' template header.
            ChooseTemplate.AsError = False

            ChooseTemplate.ShowDialog() 'Show newFile-Dialog
            If ChooseTemplate.DialogResult = Windows.Forms.DialogResult.OK Then
                templatePath = ChooseTemplate.TemplatePath
            Else
                Exit Sub
            End If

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

            TemplateFile = IO.Path.GetFileName(templatePath)

            Try
                doc.Load(templatePath)

                node = doc.DocumentElement

                ' The root must contain TerminusStrings, BusstopStrings and TemplateName. If one
                ' is missing, the lookup fails and the catch below ends the operation.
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
                ReadChars = ""
                node = doc.DocumentElement.Item("TerminusStrings").ChildNodes.Item(x - 1)
                Dim tmp_string As String = node.InnerText
                Dim tmp_char As Integer = -1
                ' An empty MaxLength attribute leaves tmp_char at -1. A non-numeric value makes
                ' Convert.ToInt32 throw, which lands in the outer Catch.
                If node.Attributes.Item("MaxLength").Value <> "" Then
                    tmp_char = Convert.ToInt32(node.Attributes.Item("MaxLength").Value)
                End If
                Dim tmp_charstring As String = node.Attributes.Item("Characters").Value
                Dim tmp_stringValue As New stringValue(tmp_string, ReadChars, tmp_char, tmp_charstring)
                ReferenceTerminusList.Add(tmp_stringValue)
            Next

            're-Set all Fields to the default state
            ReferenceBusstopList.Clear()
            'Busstop String Values
            For x = 1 To busstopAmount
                Dim readChars2 As String = ""
                node = doc.DocumentElement.Item("BusstopStrings").ChildNodes.Item(x - 1)
                Dim tmp_string As String = node.InnerText
                Dim tmp_char As Integer = -1
                If node.Attributes.Item("MaxLength").Value <> "" Then
                    tmp_char = Convert.ToInt32(node.Attributes.Item("MaxLength").Value)
                End If
                Dim tmp_charstring As String = node.Attributes.Item("Characters").Value
                Dim tmp_stringValue As New stringValue(tmp_string, readChars2, tmp_char, tmp_charstring)
                ReferenceBusstopList.Add(tmp_stringValue)
            Next


            txtName.Text = ""
            txtTemplate.Text = TemplateName
            txtAuthorsText.Text = ""
            ReloadTermini()
            ReloadBusstops()
            TabControl1.Visible = True

            ' This reset comes after ReloadTermini for the same reason as in LoadHofFile: the
            ' reload's service trip selection sets the flag.
            ChangedSinceSaving = False
            lblSaveChangings.Visible = False

            Me.Text = "NewFile1.hof - HOF Creator " & Version
            ' HOFPath stays empty because the new file has no location on disk yet.
            HOFPath = ""
            mnuSave.Enabled = True
            mnuClose.Enabled = True
            mnuSaveAs.Enabled = True
            mnuDebug.Enabled = True
            FileOpened = True
        Catch ex As Exception
            'An error occured
        End Try


    End Sub

    Private Sub LoadHofFile(ByVal HofFile As String)
        'Reset all listViews
        listBusstops.Items.Clear()
        listTermini.Items.Clear()
        CleanBusstopFields()
        CleanTerminusFields()
        ' All data is cleared before the file is read. A load that fails or is cancelled therefore
        ' leaves the lists empty and the tabs hidden, not the previous file.
        TabControl1.Visible = False

        Termini.Clear()
        BusStops.Clear()
        Routes.Clear()
        'Reset all Index-trackers
        LastRouteIndex = -1
        LastStopIndex = -1
        LastTerminiIndex = -1

        Try
            Dim templatePath, tmpString, tmpAuthorText As String
            Dim fireFox As System.IO.FileStream

            'Templatefield-reader:
            Dim TemplateName As String
            Dim moveOn As Boolean

            'Get informations on the terminus-template

            Dim terminusAmount, BusstopAmount As Integer

            fireFox = New FileStream(HofFile, FileMode.Open, FileAccess.Read)
            terminusAmount = 0
            BusstopAmount = 0
            TemplateName = ""

            tmpAuthorText = ""
            ' Encoding.Default is the system ANSI code page, so the file is read as that code page
            ' and not as UTF-8.
            Dim loadStream As New IO.StreamReader(fireFox, System.Text.Encoding.Default)
            tmpString = loadStream.ReadLine
            ' The file starts with a header line and then the template file name, which is
            ' resolved against the templates folder beside the executable. Both lines are read
            ' before the header is checked, so the data section always starts on the third line.
            templatePath = Application.StartupPath & "\templates\" & loadStream.ReadLine
            ' Without the header, the second line is not taken as a template name and the user
            ' picks the template instead. AsError = True tells the dialog it was opened because of
            ' that, not for a new file.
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


            ' Each line is tested against every section marker in turn. After a comment block,
            ' tmpString holds the end marker, so no later test matches on that pass.
            While Not loadStream.EndOfStream
                tmpString = loadStream.ReadLine
                If tmpString = "#####COMMENT#####" Then
                    moveOn = False
                    While moveOn = False
                        tmpString = loadStream.ReadLine
                        If tmpString = "#####ENDCOMMENT#####" Then
                            moveOn = True
                            Exit While
                        End If
                        tmpAuthorText &= tmpString & vbNewLine
                    End While
                    ' Each comment line was added with a trailing vbNewLine; this removes the last
                    ' one. Example: lines "a" and "b" give "a" & vbNewLine & "b" & vbNewLine,
                    ' which becomes "a" & vbNewLine & "b".
                    If tmpAuthorText.Length >= 2 Then tmpAuthorText = tmpAuthorText.Remove(tmpAuthorText.Length - 2, 2)
                End If
                If tmpString.Contains("[name]") Then
                    'This Line contains the Name of the HOF
                    HOFName = loadStream.ReadLine
                End If
                If tmpString.Contains("[servicetrip]") Then
                    'This line contains the servicetrip termini
                    ServiceTrip = loadStream.ReadLine
                End If

                If tmpString.Trim = "[addterminus]" Or tmpString.Trim = "[addterminus_allexit]" Then
                    Dim tmp_IBIScode, tmp_name, readChars As String

                    tmp_name = loadStream.ReadLine
                    tmp_IBIScode = loadStream.ReadLine
                    Dim tmp_stringList As New List(Of stringValue)
                    Dim x As Integer
                    Dim node As Xml.XmlNode
                    ' Each terminus block holds its name, its IBIS code and then exactly
                    ' terminusAmount lines, one per TerminusStrings entry in template order. A
                    ' template with a different entry count shifts every later line, so the file
                    ' and template must match.
                    For x = 1 To terminusAmount
                        readChars = loadStream.ReadLine
                        node = doc.DocumentElement.Item("TerminusStrings").ChildNodes.Item(x - 1)
                        Dim tmp_string As String = node.InnerText
                        Dim tmp_char As Integer = -1
                        If node.Attributes.Item("MaxLength").Value <> "" Then
                            tmp_char = Convert.ToInt32(node.Attributes.Item("MaxLength").Value)
                        End If
                        Dim tmp_charstring As String = node.Attributes.Item("Characters").Value
                        Dim tmp_stringValue As New stringValue(tmp_string, readChars, tmp_char, tmp_charstring)
                        tmp_stringList.Add(tmp_stringValue)
                    Next
                    Dim AllExit As Boolean = False
                    ' The only difference between the two terminus markers is this flag.
                    If tmpString.Contains("_allexit]") Then
                        AllExit = True
                    End If
                    Dim terminus As New Terminus(tmp_IBIScode, tmp_name, AllExit, tmp_stringList)
                    Termini.Add(terminus)
                End If

                If tmpString.Trim = "[addbusstop]" Then
                    Dim tmp_busstopName As String
                    tmp_busstopName = loadStream.ReadLine
                    Dim tmp_busstopStrings As New List(Of stringValue)
                    Dim readChars2 As String
                    Dim x As Integer
                    Dim node As Xml.XmlNode
                    ' Same rule for bus stops: after the name come exactly BusstopAmount lines,
                    ' one per BusstopStrings entry in template order.
                    For x = 1 To BusstopAmount
                        readChars2 = loadStream.ReadLine
                        node = doc.DocumentElement.Item("BusstopStrings").ChildNodes.Item(x - 1)
                        Dim tmp_string As String = node.InnerText
                        Dim tmp_char As Integer = -1
                        If node.Attributes.Item("MaxLength").Value <> "" Then
                            tmp_char = Convert.ToInt32(node.Attributes.Item("MaxLength").Value)
                        End If
                        Dim tmp_charstring As String = node.Attributes.Item("Characters").Value
                        Dim tmp_stringValue As New stringValue(tmp_string, readChars2, tmp_char, tmp_charstring)
                        tmp_busstopStrings.Add(tmp_stringValue)
                    Next

                    Dim newBusstop As New Busstop(tmp_busstopName, tmp_busstopStrings)
                    BusStops.Add(newBusstop)
                End If

                If tmpString.StartsWith("[infosystem_trip]") Then
                    'New Route is added:
                    Dim tmp_routeNumber As String = loadStream.ReadLine
                    loadStream.ReadLine() 'Line for pattern number, although now within route number
                    Dim tmp_routeOrigin As String = loadStream.ReadLine
                    Dim tmp_routeIndexList As New List(Of Integer)
                    Dim startReading As Boolean = False
                    Dim stopAmount As Integer
                    ' Lines are skipped until the stop-list marker appears, so any extra trip
                    ' lines before it are ignored.
                    While startReading = False
                        If loadStream.ReadLine.StartsWith("[infosystem_busstop_list]") Then startReading = True
                    End While

                    ' The line after the marker gives the stop count, and that many stop-name
                    ' lines follow.
                    stopAmount = Convert.ToInt32(loadStream.ReadLine)
                    Dim x As Integer
                    Dim tmp_busstopName As String
                    For x = 1 To stopAmount
                        tmp_busstopName = loadStream.ReadLine
                        ' Stops are matched by name against BusStops read so far, so bus stop
                        ' blocks must come before the trips that use them. A name with no match
                        ' adds nothing. A name held by several stops adds every matching index.
                        For z = 0 To BusStops.Count - 1
                            If BusStops.Item(z).BusStop = tmp_busstopName Then tmp_routeIndexList.Add(z)
                        Next
                    Next

                    'Create new instance of Route-Object
                    Dim newRoute As New Route(tmp_routeNumber, tmp_routeOrigin, tmp_routeIndexList)
                    Routes.Add(newRoute)
                End If
            End While
            loadStream.Close()
            fireFox.Close()

            ' The reference lists hold one entry per template string with an empty value, in
            ' template order. They are rebuilt from the same template the file was read with.
            ReferenceTerminusList.Clear()
            For x = 1 To terminusAmount
                Dim tmp_readChars As String = ""
                Dim node As Xml.XmlNode
                node = doc.DocumentElement.Item("TerminusStrings").ChildNodes.Item(x - 1)
                Dim tmp_string As String = node.InnerText
                Dim tmp_char As Integer = -1
                If node.Attributes.Item("MaxLength").Value <> "" Then
                    tmp_char = Convert.ToInt32(node.Attributes.Item("MaxLength").Value)
                End If
                Dim tmp_charstring As String = node.Attributes.Item("Characters").Value
                Dim tmp_stringValue As New stringValue(tmp_string, tmp_readChars, tmp_char, tmp_charstring)
                ReferenceTerminusList.Add(tmp_stringValue)
            Next

            're-Set all Fields to the default state
            ReferenceBusstopList.Clear()
            For x = 1 To BusstopAmount
                Dim readChars2 As String = ""
                Dim node As Xml.XmlNode
                node = doc.DocumentElement.Item("BusstopStrings").ChildNodes.Item(x - 1)
                Dim tmp_string As String = node.InnerText
                Dim tmp_char As Integer = -1
                If node.Attributes.Item("MaxLength").Value <> "" Then
                    tmp_char = Convert.ToInt32(node.Attributes.Item("MaxLength").Value)
                End If
                Dim tmp_charstring As String = node.Attributes.Item("Characters").Value
                Dim tmp_stringValue As New stringValue(tmp_string, readChars2, tmp_char, tmp_charstring)
                ReferenceBusstopList.Add(tmp_stringValue)
            Next


            ' --- Fill the Listboxes and Lists itself with items ---
            'Fill the Listbox with the Termini
            txtName.Text = HOFName
            txtTemplate.Text = TemplateName
            txtAuthorsText.Text = tmpAuthorText
            ReloadTermini()
            ReloadBusstops()
            ReloadRoutes()
            TabControl1.Visible = True
            ' This must come after the Reload calls. Selecting the service trip in ReloadTermini
            ' raises cboServiceTrip_SelectedIndexChanged, which marks the file as changed.
            ChangedSinceSaving = False
            lblSaveChangings.Visible = False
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
        End Try

    End Sub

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

    Private Sub ReloadTermini()
        'Fills the Terminus-ListBox with the current terminus-data (names)
        listTermini.Items.Clear()
        cboServiceTrip.Items.Clear()
        CleanTerminusFields()

        For Each terminus As Terminus In Termini
            listTermini.Items.Add(terminus.Name)
            cboServiceTrip.Items.Add(terminus.Name)
        Next

        ' Setting SelectedIndex raises listTermini_SelectedIndexChanged, which stores the index
        ' again and loads or clears the fields. -1 selects nothing.
        listTermini.SelectedIndex = LastTerminiIndex

        Try
            ' Assigning SelectedItem raises cboServiceTrip_SelectedIndexChanged, which sets
            ' ChangedSinceSaving. Callers that load data reset the flag afterwards.
            cboServiceTrip.SelectedItem = ServiceTrip
        Catch ex As Exception

        End Try

        ReloadRoutes()

        If LastTerminiIndex > -1 Then LoadTerminusFields()

    End Sub

    Private Sub CleanTerminusFields()
        'Cleans all fields that contain data about the terminus
        lvTerminusStrings.Items.Clear()
        txtTerminusName.Text = ""
        txtTerminusIBISCode.Text = ""
        checkTerminusAllExit.Checked = False
        grpTerminusEdit.Enabled = False
        cmdRemoveTerminus.Enabled = False
        cmdTermDown.Enabled = False
        cmdTermUp.Enabled = False
    End Sub

    Private Sub LoadTerminusFields()
        'Load Terminus information into the fields if a terminus is selected - otherwise jump to the cleanTerminusFields-Sub
        If listTermini.SelectedIndex < 0 Then
            CleanTerminusFields()
            Exit Sub
        Else
            cmdRemoveTerminus.Enabled = True
            ' The last terminus cannot move down and the first cannot move up.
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
            For Each val As stringValue In CurrentTerminus.StringList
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
        ' The last stop cannot move down and the first cannot move up.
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
        For Each val As stringValue In currentStop.StringList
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
        LastTerminiIndex = listTermini.SelectedIndex
        If LastTerminiIndex > -1 Then LoadTerminusFields() Else CleanTerminusFields()
    End Sub

    Private Sub lvTerminusStrings_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTerminusStrings.ItemActivate
        If lvTerminusStrings.SelectedIndices.Count < 1 Then Exit Sub

        ' List view rows are built in StringList order, so the selected row index is also the
        ' StringList index.
        Dim currentString As StringValue = Termini.Item(LastTerminiIndex).StringList.Item(lvTerminusStrings.SelectedIndices.Item(0))
        StringEdit.Value = currentString.Value
        StringEdit.FontVariant = currentString.FontVariant
        StringEdit.CurrentString = currentString.StringProperty
        StringEdit.CharacterAmount = currentString.MaxChar
        StringEdit.ShowDialog()
        If StringEdit.DialogResult = Windows.Forms.DialogResult.OK Then
            ChangedSinceSaving = True
            lblSaveChangings.Visible = True

            Termini.Item(LastTerminiIndex).StringList.Item(lvTerminusStrings.SelectedIndices.Item(0)).Value = StringEdit.Value
            LoadTerminusFields()
        End If
    End Sub

    Private Sub linkTerminusAssist_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkTerminusAssist.LinkClicked
        'Prints out all Strings of the current Terminus chained into each other - so the user can edit them correctly
        For Each currentString As StringValue In Termini.Item(LastTerminiIndex).StringList
            StringEdit.Value = currentString.Value
            StringEdit.FontVariant = currentString.FontVariant
            StringEdit.CurrentString = currentString.StringProperty
            StringEdit.CharacterAmount = currentString.MaxChar
            StringEdit.ShowDialog()
            If StringEdit.DialogResult = Windows.Forms.DialogResult.OK Then
                ChangedSinceSaving = True
                lblSaveChangings.Visible = True

                currentString.Value = StringEdit.Value
            Else
                ' Cancel stops the walk. Values accepted before it stay in place.
                Exit For
            End If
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
        ' Moving focus away triggers txtTerminusName_LostFocus, which writes the name back. Return
        ' therefore commits the edit.
        If e.KeyCode = Keys.Return Then lvTerminusStrings.Focus()
    End Sub

    ''' <summary>
    ''' The empty Catch leaves the model as it was when the write or reload throws, for example with
    ''' LastTerminiIndex at -1.
    ''' </summary>
    Private Sub txtTerminusName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTerminusName.LostFocus
        ' The file is marked as changed on every focus loss, even when the text is unchanged.
        ' ReloadTermini rebuilds the list so the new name shows.
        Try
            Termini(LastTerminiIndex).Name = txtTerminusName.Text
            ChangedSinceSaving = True
            lblSaveChangings.Visible = True
            ReloadTermini()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtTerminusIBISCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTerminusIBISCode.KeyDown
        ' As with the name, moving focus commits the code through the LostFocus handler.
        If e.KeyCode = Keys.Return Then lvTerminusStrings.Focus()
    End Sub

    Private Sub txtTerminusIBISCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTerminusIBISCode.LostFocus
        Try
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
            ' from code. The value from LoadTerminusFields is the one just read, and setting it
            ' again raises no second event. This path does not set ChangedSinceSaving.
            Termini(LastTerminiIndex).AllExit = checkTerminusAllExit.Checked
            LoadTerminusFields()

        Catch ex As Exception

        End Try
    End Sub


End Class
