''' <summary>
''' Lets the user pick a template XML file for a new HOF file, either from a list built from the
''' templates folder beside the executable or by browsing. On load, each file there is parsed, and
''' its TemplateName and TemplateDesc elements become a list entry; files that fail to parse or lack
''' either element are skipped silently. The selected combo index picks the matching description and
''' path. Callers set AsError before showing the form and read TemplatePath after it closes with OK.
''' </summary>
Public Class ChooseTemplate

    Public TemplatePath As String = ""
    Public AsError As Boolean = False

    ''' <summary>
    ''' Kept parallel to cboTemplates.Items, so combo index i means templatelist(i); both are filled
    ''' in one pass in the same order.
    ''' </summary>
    Private templatelist As List(Of FoundTemplates) = New List(Of FoundTemplates)

    Private Sub ChooseTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cmdUse.Enabled = False

        Try
            ' If the templates folder is missing, GetFiles throws, the outer Try swallows it, and
            ' the list stays empty with cmdUse disabled.
            Dim sdir As IO.DirectoryInfo = New IO.DirectoryInfo(Application.StartupPath & "\templates\")
            For Each tdoc As IO.FileInfo In sdir.GetFiles
                Try
                    Dim xmlDoc As Xml.XmlDocument = New Xml.XmlDocument()
                    xmlDoc.XmlResolver = Nothing
                    xmlDoc.Load(tdoc.FullName)
                    Dim tname As String = xmlDoc.DocumentElement("TemplateName").InnerText
                    Dim tdesc As String = xmlDoc.DocumentElement("TemplateDesc").InnerText

                    Dim ftempl As FoundTemplates = New FoundTemplates(tname, tdoc.FullName, tdesc)
                    templatelist.Add(ftempl)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
        End Try

        Me.cboTemplates.Items.Clear()
        For Each ftempl As FoundTemplates In templatelist
            Me.cboTemplates.Items.Add(ftempl.Name)
        Next

        If Me.cboTemplates.Items.Count > 0 Then
            ' Selecting the first entry raises SelectedIndexChanged, which sets the description
            ' and TemplatePath and enables cmdUse.
            Me.cboTemplates.SelectedItem = Me.cboTemplates.Items(0)
        End If

        ' AsError is read only here, so it must be set before the form loads.
        If Me.AsError Then

            Me.Label1.Text = "This HOF file does not provide a direct link to the related template file. Please choose the correct file from the list or search for it manually."
            Me.PictureBox1.Visible = True
            Me.Label1.Location = New Point(84, 30)
            Me.Label1.Size = New Size(266, 50)

        Else

            Me.Label1.Text = "Please select the template file which you would like to use from the list or search for it manually. The new HOF file will be created based on this template."
            Me.PictureBox1.Visible = False
            Me.Label1.Location = New Point(30, 30)
            Me.Label1.Size = New Size(320, 50)

        End If

    End Sub

    Private Sub cboTemplates_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTemplates.SelectedIndexChanged
        If Me.cboTemplates.SelectedIndex > -1 Then
            Me.lblDesc.Text = templatelist(Me.cboTemplates.SelectedIndex).Desc
            ' For example, choosing the second name sets TemplatePath to templatelist(1).FullPath.
            Me.TemplatePath = templatelist(Me.cboTemplates.SelectedIndex).FullPath
            Me.cmdUse.Enabled = True
        Else
            Me.cmdUse.Enabled = False
        End If
    End Sub

    Private Sub cmdUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUse.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ofd As OpenFileDialog = New OpenFileDialog()
        ofd.Title = "Please select the correct template file."
        ofd.Filter = "XML-Files (*.xml)|*.xml"
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The browsed file is taken as is, without checking its TemplateName, and the dialog
            ' closes with OK at once.
            Me.TemplatePath = ofd.FileName
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
