' Builds the whole HOF text in memory from the main form's state and writes it to disk in one
' pass. The text starts with a header holding the template file, the author comment and the
' creation time, then two counts, then the termini, bus stops and routes sections. SaveAs asks the
' user for a path, calls SaveHOF, and records the path and window title only when it returns True.
' GetRouteDescription and GetRouteTitle turn a route's list of stop indices into readable text for
' the routes section. A successful save also clears the unsaved-changes flag and starts the timer
' that hides the saved label.
Imports System.IO

Module Save

    Public Function SaveHOF(ByVal FileName As String) As Boolean
        Dim hofStream As FileStream = Nothing
        Try
            Dim txt As String = "#####TEMPLATE FILE#####" & vbCrLf
            txt += Form1.TemplateFile & vbCrLf & vbCrLf
            txt += "#####COMMENT#####" & vbCrLf
            txt += Form1.txtAuthorsText.Text & vbCrLf
            txt += "#####ENDCOMMENT#####" & vbCrLf & vbCrLf & vbCrLf
            ' Numbers are written without zero padding, so nine minutes past an hour appears as
            ' ":9:" rather than ":09:".
            txt += ">>> Created: " & Now.Day & "/" & Now.Month & "/" & Now.Year & ", " & Now.Hour & ":" & Now.Minute & ":" & Now.Second & vbCrLf & vbCrLf
            txt += ">>> This file was created with HOF Creator " & Form1.Version & ". Thank you for usage!" & vbCrLf & ">>> www.author-homepage.example" & vbCrLf & vbCrLf & vbCrLf

            txt += "[name]" & vbCrLf
            txt += Form1.txtName.Text & vbCrLf & vbCrLf
            txt += "[servicetrip]" & vbCrLf
            txt += Form1.cboServiceTrip.SelectedItem & vbCrLf & vbCrLf & vbCrLf

            txt += "stringcount_terminus" & vbCrLf
            ' These counts come from the reference lists, not from the Termini and BusStops
            ' collections written below.
            txt += Form1.ReferenceTerminusList.Count & vbCrLf & vbCrLf
            txt += "stringcount_busstop" & vbCrLf
            txt += Form1.ReferenceBusstopList.Count & vbCrLf & vbCrLf & vbCrLf & vbCrLf


            ' ############################## The HEART of the source code ...

            ' Saving termini...
            txt += "######################################" & vbCrLf
            txt += " TERMINI" & vbCrLf
            txt += "######################################" & vbCrLf & vbCrLf & vbCrLf

            For Each t As Terminus In Form1.Termini
                ' AllExit only chooses which section marker opens the entry; the rest of the entry
                ' has the same layout either way.
                If t.AllExit Then
                    txt += "[addterminus_allexit]" & vbCrLf
                Else
                    txt += "[addterminus]" & vbCrLf
                End If

                txt += t.IBISCode & vbCrLf
                txt += t.Name & vbCrLf

                ' A terminus writes its strings one per line in list order, and a dotted line then
                ' closes the entry.
                For Each tstring As StringValue In t.StringList
                    txt += tstring.Value & vbCrLf
                Next

                txt += "........................." & vbCrLf & vbCrLf & vbCrLf
            Next
            txt += vbCrLf & vbCrLf & vbCrLf & vbCrLf

            ' Saving busstops...
            txt += "######################################" & vbCrLf
            txt += " BUS STOPS" & vbCrLf
            txt += "######################################" & vbCrLf & vbCrLf & vbCrLf

            For Each b As Busstop In Form1.BusStops
                txt += "[addbusstop]" & vbCrLf
                txt += b.BusStop & vbCrLf

                For Each BusStopString As StringValue In b.StringList
                    txt += BusStopString.Value & vbCrLf
                Next

                txt += "........................." & vbCrLf & vbCrLf & vbCrLf
            Next
            txt += vbCrLf & vbCrLf & vbCrLf & vbCrLf


            ' Saving trips / routes...
            txt += "######################################" & vbCrLf
            txt += " TRIPS / ROUTES" & vbCrLf
            txt += "######################################" & vbCrLf & vbCrLf & vbCrLf
            ' Each helper gets the index i and reads Form1.Routes(i) again, so the routes list
            ' must not change while this loop runs.
            For i As Integer = 0 To Form1.Routes.Count - 1
                txt += GetRouteTitle(i) & vbCrLf
                txt += "----------------------------------------------------------------------" & vbCrLf & vbCrLf

                txt += "[infosystem_trip]" & vbCrLf
                ' The & operator joins line and route number with no separator, so line "12" and
                ' route "3" give "123".
                txt += Form1.Routes(i).Line & Form1.Routes(i).RouteNumber & vbCrLf
                ' A route without stops has an empty description, which leaves a blank line here.
                txt += GetRouteDescription(i).ToUpper & vbCrLf
                txt += Form1.Routes(i).DestinationCode & vbCrLf
                txt += "XXX" & vbCrLf & vbCrLf

                txt += "[infosystem_busstop_list]" & vbCrLf
                ' The count line comes first and is followed by exactly that many stop names.
                txt += Form1.Routes(i).Stations.Count & vbCrLf

                ' Stations holds indices into BusStops. An index out of range throws, which ends
                ' the whole save in the Catch with False.
                For Each bsindex As Integer In Form1.Routes(i).Stations
                    txt += Form1.BusStops(bsindex).BusStop & vbCrLf
                Next

                txt += vbCrLf & vbCrLf

            Next
            ' ############################## End of the HEART of the source code ...


            If System.IO.File.Exists(FileName) Then
                Dim fsx As New FileStream(FileName, FileMode.Truncate, FileAccess.Write)
                fsx.Close()
            End If

            'Create or open file.
            hofStream = New FileStream(FileName, FileMode.OpenOrCreate, FileAccess.Write)

            'Write the Detail to the file. 
            Dim writer As New StreamWriter(hofStream, System.Text.Encoding.Default)
            writer.Write(txt)

            'Close the file. 
            writer.Close()
            hofStream.Close()

            ' These form updates run only after the full text has been written.
            Form1.ChangedSinceSaving = False
            Form1.lblSaveChangings.Visible = False
            Form1.lblSaveDone.Visible = True
            Form1.timerHideSaved.Start()

            SaveHOF = True

        Catch ex As Exception
            ' A write that fails partway closes the file again, so it does not stay locked. The
            ' close can fail on the same error.
            Try
                If hofStream IsNot Nothing Then hofStream.Close()
            Catch
            End Try
            ' Any exception, including one raised while the text is built, ends here with False,
            ' and SaveAs then reports the error.
            SaveHOF = False
        End Try
    End Function

    Public Sub SaveAs()
        Dim saveDialog As New SaveFileDialog
        saveDialog.Title = "Select the output HOF file."
        ' An empty path means the file has not been saved yet, so a default name is offered;
        ' otherwise only the file name part of the current path is prefilled.
        If Form1.HOFPath = "" Then
            saveDialog.FileName = "NewFile1.hof"
        Else
            saveDialog.FileName = IO.Path.GetFileName(Form1.HOFPath)
        End If

        saveDialog.Filter = "HOF Files (*.hof)|*.hof"
        If saveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' The path and title change only on success, so a failed Save As keeps the previous
            ' path.
            If Not SaveHOF(saveDialog.FileName) Then
                MessageBox.Show("The file could not be saved.", "Saving Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Form1.HOFPath = saveDialog.FileName
                Form1.Text = System.IO.Path.GetFileName(saveDialog.FileName) & " - HOF Creator " & Form1.Version
            End If
        End If
    End Sub

    ''' <summary>
    ''' Describes route i by its first and last stop ("first >> last"), or as empty while it has no
    ''' stops.
    ''' </summary>
    Public Function GetRouteDescription(ByVal i As Integer) As String
        Dim stations As List(Of Integer) = Form1.Routes(i).Stations
        ' Without this check, stations(0) would throw for a route without stops.
        If stations.Count = 0 Then Return ""
        ' For example, stations {4, 1, 7} give the name of stop 4, then " >> ", then the name of
        ' stop 7. A route with one stop gives "X >> X".
        Return Form1.BusStops(stations(0)).BusStop & " >> " & Form1.BusStops(stations(stations.Count - 1)).BusStop
    End Function

    ''' <summary>
    ''' Names route i as the file's comment line and the Routes tab's list name it.
    ''' </summary>
    Public Function GetRouteTitle(ByVal i As Integer) As String
        Return "Line " & Form1.Routes(i).Line & ", Route " & Form1.Routes(i).RouteNumber & ": " & GetRouteDescription(i)
    End Function

End Module
