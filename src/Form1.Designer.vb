Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"IBIS-Display", "KARL-HÄRLE-STR."}, -1)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Front-Annax, 1. Zeile", "KARTHAUSE"}, -1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Front-Annax, 2. Zeile", "KARL-HÄRLE-STR."}, -1)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"IBIS-Display", "KARL-HÄRLE-STR."}, -1)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Front-Annax, 1. Zeile", "KARTHAUSE"}, -1)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Front-Annax, 2. Zeile", "KARL-HÄRLE-STR."}, -1)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtAuthorsText = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtTemplate = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboServiceTrip = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdTermDown = New System.Windows.Forms.Button()
        Me.cmdTermUp = New System.Windows.Forms.Button()
        Me.listTermini = New System.Windows.Forms.ListBox()
        Me.grpTerminusEdit = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblTerminusNameHelp = New System.Windows.Forms.Label()
        Me.linkTerminusAssist = New System.Windows.Forms.LinkLabel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtTerminusName = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lvTerminusStrings = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtTerminusIBISCode = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.checkTerminusAllExit = New System.Windows.Forms.CheckBox()
        Me.cmdRemoveTerminus = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cmdStopDown = New System.Windows.Forms.Button()
        Me.cmdStopUp = New System.Windows.Forms.Button()
        Me.listBusstops = New System.Windows.Forms.ListBox()
        Me.grpBusstop = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.linkStopAssist = New System.Windows.Forms.LinkLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lviBusstopStringValues = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtBusstopName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdRemoveBusstop = New System.Windows.Forms.Button()
        Me.cmdAddBusstop = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.listRoutes = New System.Windows.Forms.ListBox()
        Me.grpRouteEdit = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmdRouteStopDown = New System.Windows.Forms.Button()
        Me.cmdRouteStopUp = New System.Windows.Forms.Button()
        Me.cmdRouteStopRemove = New System.Windows.Forms.Button()
        Me.cmdAddStopToRoute = New System.Windows.Forms.Button()
        Me.listRouteStops = New System.Windows.Forms.ListBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.listAvStops = New System.Windows.Forms.ListBox()
        Me.cboRouteTerminus = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtRoute = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtLine = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmdRouteRemove = New System.Windows.Forms.Button()
        Me.cmdRouteAdd = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.HOFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenHOFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDebug = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowTipOnFieldsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.OMSIWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OMSIForumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DevelopersWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblNoFileOpened = New System.Windows.Forms.Label()
        Me.lblSaveChangings = New System.Windows.Forms.Label()
        Me.lblSaveDone = New System.Windows.Forms.Label()
        Me.timerHideSaved = New System.Windows.Forms.Timer(Me.components)
        Me.timerEraseCtrl = New System.Windows.Forms.Timer(Me.components)
        Me.cmdNFOpen = New System.Windows.Forms.Button()
        Me.cmdNFNew = New System.Windows.Forms.Button()
        Me.tipExplanations = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpTerminusEdit.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpBusstop.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.grpRouteEdit.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(12, 40)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(941, 514)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = CType(resources.GetObject("TabPage1.BackgroundImage"), System.Drawing.Image)
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Panel6)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.cboServiceTrip)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(933, 483)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "  General Information  "
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(455, 81)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(14, 15)
        Me.Label30.TabIndex = 30
        Me.Label30.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label30, resources.GetString("Label30.ToolTip"))
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(125, 216)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(14, 15)
        Me.Label29.TabIndex = 29
        Me.Label29.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label29, "Your personal comment on this HOF file. It will be appended at the top of this HO" & _
                "F file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It could for instance contain a short description or cop" & _
                "yright information.")
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(107, 149)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(14, 15)
        Me.Label28.TabIndex = 28
        Me.Label28.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label28, "The terminus AI busses should display when they are not driving on a specific rou" & _
                "te." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The termini listed here can be edited on the next tab.")
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(113, 81)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(14, 15)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label27, "Name of this depot. This name appears in the depot selection list when choosing a" & _
                " new bus.")
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel6.Controls.Add(Me.txtAuthorsText)
        Me.Panel6.Location = New System.Drawing.Point(33, 236)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(660, 200)
        Me.Panel6.TabIndex = 12
        '
        'txtAuthorsText
        '
        Me.txtAuthorsText.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtAuthorsText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAuthorsText.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuthorsText.Location = New System.Drawing.Point(6, 6)
        Me.txtAuthorsText.Multiline = True
        Me.txtAuthorsText.Name = "txtAuthorsText"
        Me.txtAuthorsText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAuthorsText.Size = New System.Drawing.Size(648, 188)
        Me.txtAuthorsText.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label16.Location = New System.Drawing.Point(30, 215)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 15)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Your Comment"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel4.Controls.Add(Me.txtTemplate)
        Me.Panel4.Location = New System.Drawing.Point(393, 101)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(300, 24)
        Me.Panel4.TabIndex = 8
        '
        'txtTemplate
        '
        Me.txtTemplate.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTemplate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTemplate.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTemplate.Location = New System.Drawing.Point(6, 6)
        Me.txtTemplate.Name = "txtTemplate"
        Me.txtTemplate.ReadOnly = True
        Me.txtTemplate.Size = New System.Drawing.Size(288, 12)
        Me.txtTemplate.TabIndex = 2
        Me.txtTemplate.Text = "SD202 HOF Creator Template"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label11.Location = New System.Drawing.Point(390, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 15)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Template"
        '
        'cboServiceTrip
        '
        Me.cboServiceTrip.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboServiceTrip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServiceTrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboServiceTrip.FormattingEnabled = True
        Me.cboServiceTrip.ItemHeight = 15
        Me.cboServiceTrip.Items.AddRange(New Object() {"Dienstfahrt", "Karthause"})
        Me.cboServiceTrip.Location = New System.Drawing.Point(33, 169)
        Me.cboServiceTrip.Name = "cboServiceTrip"
        Me.cboServiceTrip.Size = New System.Drawing.Size(300, 23)
        Me.cboServiceTrip.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(30, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Service Trip"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel1.Controls.Add(Me.txtName)
        Me.Panel1.Location = New System.Drawing.Point(33, 101)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(300, 24)
        Me.Panel1.TabIndex = 3
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtName.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(6, 6)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(288, 12)
        Me.txtName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(30, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Depot Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(30, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(398, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Here you can change the general information about the current HOF file."
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = CType(resources.GetObject("TabPage2.BackgroundImage"), System.Drawing.Image)
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage2.Controls.Add(Me.cmdTermDown)
        Me.TabPage2.Controls.Add(Me.cmdTermUp)
        Me.TabPage2.Controls.Add(Me.listTermini)
        Me.TabPage2.Controls.Add(Me.grpTerminusEdit)
        Me.TabPage2.Controls.Add(Me.cmdRemoveTerminus)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 27)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(933, 483)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "  Termini  "
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmdTermDown
        '
        Me.cmdTermDown.ForeColor = System.Drawing.Color.Black
        Me.cmdTermDown.Location = New System.Drawing.Point(126, 349)
        Me.cmdTermDown.Name = "cmdTermDown"
        Me.cmdTermDown.Size = New System.Drawing.Size(91, 31)
        Me.cmdTermDown.TabIndex = 25
        Me.cmdTermDown.Text = "\/   Down   \/"
        Me.cmdTermDown.UseVisualStyleBackColor = True
        '
        'cmdTermUp
        '
        Me.cmdTermUp.ForeColor = System.Drawing.Color.Black
        Me.cmdTermUp.Location = New System.Drawing.Point(33, 349)
        Me.cmdTermUp.Name = "cmdTermUp"
        Me.cmdTermUp.Size = New System.Drawing.Size(90, 31)
        Me.cmdTermUp.TabIndex = 24
        Me.cmdTermUp.Text = "/\      Up      /\"
        Me.cmdTermUp.UseVisualStyleBackColor = True
        '
        'listTermini
        '
        Me.listTermini.Cursor = System.Windows.Forms.Cursors.Default
        Me.listTermini.FormattingEnabled = True
        Me.listTermini.HorizontalScrollbar = True
        Me.listTermini.ItemHeight = 15
        Me.listTermini.Location = New System.Drawing.Point(33, 84)
        Me.listTermini.Name = "listTermini"
        Me.listTermini.Size = New System.Drawing.Size(184, 259)
        Me.listTermini.TabIndex = 6
        '
        'grpTerminusEdit
        '
        Me.grpTerminusEdit.Controls.Add(Me.Label26)
        Me.grpTerminusEdit.Controls.Add(Me.Label25)
        Me.grpTerminusEdit.Controls.Add(Me.Label22)
        Me.grpTerminusEdit.Controls.Add(Me.lblTerminusNameHelp)
        Me.grpTerminusEdit.Controls.Add(Me.linkTerminusAssist)
        Me.grpTerminusEdit.Controls.Add(Me.Panel5)
        Me.grpTerminusEdit.Controls.Add(Me.Label14)
        Me.grpTerminusEdit.Controls.Add(Me.Label7)
        Me.grpTerminusEdit.Controls.Add(Me.lvTerminusStrings)
        Me.grpTerminusEdit.Controls.Add(Me.Panel2)
        Me.grpTerminusEdit.Controls.Add(Me.Label6)
        Me.grpTerminusEdit.Controls.Add(Me.checkTerminusAllExit)
        Me.grpTerminusEdit.ForeColor = System.Drawing.Color.SteelBlue
        Me.grpTerminusEdit.Location = New System.Drawing.Point(223, 80)
        Me.grpTerminusEdit.Name = "grpTerminusEdit"
        Me.grpTerminusEdit.Size = New System.Drawing.Size(665, 337)
        Me.grpTerminusEdit.TabIndex = 5
        Me.grpTerminusEdit.TabStop = False
        Me.grpTerminusEdit.Text = "Edit Selected Terminus"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(510, 64)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 15)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label26, "Activate this checkbox if the passengers are not allowed to take your bus when th" & _
                "is terminus is displayed." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Passengers in your bus will exit as" & _
                " soon as you open the doors.")
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(129, 109)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(14, 15)
        Me.Label25.TabIndex = 28
        Me.Label25.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label25, "Depending on the template, here you can edit the specific string values of this t" & _
                "erminus." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click ""Input Assist"" in order to enter these values in an ea" & _
                "sier and faster way.")
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(318, 41)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 15)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label22, "The code the driver has to enter in order to display this terminus.")
        '
        'lblTerminusNameHelp
        '
        Me.lblTerminusNameHelp.AutoSize = True
        Me.lblTerminusNameHelp.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblTerminusNameHelp.Cursor = System.Windows.Forms.Cursors.Help
        Me.lblTerminusNameHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerminusNameHelp.ForeColor = System.Drawing.Color.White
        Me.lblTerminusNameHelp.Location = New System.Drawing.Point(132, 41)
        Me.lblTerminusNameHelp.Name = "lblTerminusNameHelp"
        Me.lblTerminusNameHelp.Size = New System.Drawing.Size(14, 15)
        Me.lblTerminusNameHelp.TabIndex = 26
        Me.lblTerminusNameHelp.Text = "?"
        Me.tipExplanations.SetToolTip(Me.lblTerminusNameHelp, resources.GetString("lblTerminusNameHelp.ToolTip"))
        '
        'linkTerminusAssist
        '
        Me.linkTerminusAssist.ActiveLinkColor = System.Drawing.Color.SteelBlue
        Me.linkTerminusAssist.AutoSize = True
        Me.linkTerminusAssist.ForeColor = System.Drawing.Color.Peru
        Me.linkTerminusAssist.LinkColor = System.Drawing.Color.Chocolate
        Me.linkTerminusAssist.Location = New System.Drawing.Point(561, 108)
        Me.linkTerminusAssist.Name = "linkTerminusAssist"
        Me.linkTerminusAssist.Size = New System.Drawing.Size(68, 15)
        Me.linkTerminusAssist.TabIndex = 26
        Me.linkTerminusAssist.TabStop = True
        Me.linkTerminusAssist.Text = "Input Assist"
        Me.linkTerminusAssist.VisitedLinkColor = System.Drawing.Color.Chocolate
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel5.Controls.Add(Me.txtTerminusName)
        Me.Panel5.Location = New System.Drawing.Point(33, 61)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(200, 24)
        Me.Panel5.TabIndex = 12
        '
        'txtTerminusName
        '
        Me.txtTerminusName.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTerminusName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTerminusName.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerminusName.Location = New System.Drawing.Point(6, 6)
        Me.txtTerminusName.MaxLength = 1000
        Me.txtTerminusName.Name = "txtTerminusName"
        Me.txtTerminusName.Size = New System.Drawing.Size(188, 12)
        Me.txtTerminusName.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label14.Location = New System.Drawing.Point(30, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 15)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Terminus Name"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(30, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 15)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "String Variables"
        '
        'lvTerminusStrings
        '
        Me.lvTerminusStrings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader1})
        Me.lvTerminusStrings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lvTerminusStrings.FullRowSelect = True
        Me.lvTerminusStrings.GridLines = True
        Me.lvTerminusStrings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvTerminusStrings.HideSelection = False
        Me.lvTerminusStrings.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3})
        Me.lvTerminusStrings.LabelWrap = False
        Me.lvTerminusStrings.Location = New System.Drawing.Point(33, 129)
        Me.lvTerminusStrings.MultiSelect = False
        Me.lvTerminusStrings.Name = "lvTerminusStrings"
        Me.lvTerminusStrings.Size = New System.Drawing.Size(596, 181)
        Me.lvTerminusStrings.TabIndex = 9
        Me.lvTerminusStrings.UseCompatibleStateImageBehavior = False
        Me.lvTerminusStrings.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "String"
        Me.ColumnHeader3.Width = 250
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Value"
        Me.ColumnHeader1.Width = 300
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel2.Controls.Add(Me.txtTerminusIBISCode)
        Me.Panel2.Location = New System.Drawing.Point(250, 61)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(82, 24)
        Me.Panel2.TabIndex = 8
        '
        'txtTerminusIBISCode
        '
        Me.txtTerminusIBISCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTerminusIBISCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTerminusIBISCode.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerminusIBISCode.Location = New System.Drawing.Point(6, 6)
        Me.txtTerminusIBISCode.MaxLength = 5
        Me.txtTerminusIBISCode.Name = "txtTerminusIBISCode"
        Me.txtTerminusIBISCode.Size = New System.Drawing.Size(70, 12)
        Me.txtTerminusIBISCode.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(247, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 15)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "IBIS-Code"
        '
        'checkTerminusAllExit
        '
        Me.checkTerminusAllExit.AutoSize = True
        Me.checkTerminusAllExit.ForeColor = System.Drawing.Color.Black
        Me.checkTerminusAllExit.Location = New System.Drawing.Point(365, 62)
        Me.checkTerminusAllExit.Name = "checkTerminusAllExit"
        Me.checkTerminusAllExit.Size = New System.Drawing.Size(146, 19)
        Me.checkTerminusAllExit.TabIndex = 6
        Me.checkTerminusAllExit.Text = "Passengers forbidden"
        Me.checkTerminusAllExit.UseVisualStyleBackColor = True
        '
        'cmdRemoveTerminus
        '
        Me.cmdRemoveTerminus.Location = New System.Drawing.Point(148, 386)
        Me.cmdRemoveTerminus.Name = "cmdRemoveTerminus"
        Me.cmdRemoveTerminus.Size = New System.Drawing.Size(69, 31)
        Me.cmdRemoveTerminus.TabIndex = 4
        Me.cmdRemoveTerminus.Text = "Remove"
        Me.cmdRemoveTerminus.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(33, 386)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 31)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Add New"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(30, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(586, 30)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Define the termini the bus can display. The order is important for buses with roll" & _
            "erblind destination displays." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please mind to set the service tr" & _
            "ip property on the first tab afterwards."
        '
        'TabPage3
        '
        Me.TabPage3.BackgroundImage = CType(resources.GetObject("TabPage3.BackgroundImage"), System.Drawing.Image)
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage3.Controls.Add(Me.cmdStopDown)
        Me.TabPage3.Controls.Add(Me.cmdStopUp)
        Me.TabPage3.Controls.Add(Me.listBusstops)
        Me.TabPage3.Controls.Add(Me.grpBusstop)
        Me.TabPage3.Controls.Add(Me.cmdRemoveBusstop)
        Me.TabPage3.Controls.Add(Me.cmdAddBusstop)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 27)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(933, 483)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "  Bus Stops  "
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'cmdStopDown
        '
        Me.cmdStopDown.ForeColor = System.Drawing.Color.Black
        Me.cmdStopDown.Location = New System.Drawing.Point(126, 349)
        Me.cmdStopDown.Name = "cmdStopDown"
        Me.cmdStopDown.Size = New System.Drawing.Size(91, 31)
        Me.cmdStopDown.TabIndex = 27
        Me.cmdStopDown.Text = "\/   Down   \/"
        Me.cmdStopDown.UseVisualStyleBackColor = True
        '
        'cmdStopUp
        '
        Me.cmdStopUp.ForeColor = System.Drawing.Color.Black
        Me.cmdStopUp.Location = New System.Drawing.Point(33, 349)
        Me.cmdStopUp.Name = "cmdStopUp"
        Me.cmdStopUp.Size = New System.Drawing.Size(90, 31)
        Me.cmdStopUp.TabIndex = 26
        Me.cmdStopUp.Text = "/\      Up      /\"
        Me.cmdStopUp.UseVisualStyleBackColor = True
        '
        'listBusstops
        '
        Me.listBusstops.Cursor = System.Windows.Forms.Cursors.Default
        Me.listBusstops.FormattingEnabled = True
        Me.listBusstops.HorizontalScrollbar = True
        Me.listBusstops.ItemHeight = 15
        Me.listBusstops.Location = New System.Drawing.Point(33, 84)
        Me.listBusstops.Name = "listBusstops"
        Me.listBusstops.Size = New System.Drawing.Size(184, 259)
        Me.listBusstops.TabIndex = 11
        '
        'grpBusstop
        '
        Me.grpBusstop.Controls.Add(Me.Label4)
        Me.grpBusstop.Controls.Add(Me.Label21)
        Me.grpBusstop.Controls.Add(Me.linkStopAssist)
        Me.grpBusstop.Controls.Add(Me.Label8)
        Me.grpBusstop.Controls.Add(Me.lviBusstopStringValues)
        Me.grpBusstop.Controls.Add(Me.Panel3)
        Me.grpBusstop.Controls.Add(Me.Label9)
        Me.grpBusstop.ForeColor = System.Drawing.Color.SteelBlue
        Me.grpBusstop.Location = New System.Drawing.Point(223, 80)
        Me.grpBusstop.Name = "grpBusstop"
        Me.grpBusstop.Size = New System.Drawing.Size(665, 337)
        Me.grpBusstop.TabIndex = 10
        Me.grpBusstop.TabStop = False
        Me.grpBusstop.Text = "Edit Selected Bus Stop"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(129, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 15)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label4, "Internal name of this bus stop. Enter the same name you gave to the red bus stop " & _
                "box in the map editor.")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(129, 109)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(14, 15)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label21, "Depending on the template, here you can edit the specific string values of this b" & _
                "us stop." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click ""Input Assist"" in order to enter these values in an ea" & _
                "sier and faster way.")
        '
        'linkStopAssist
        '
        Me.linkStopAssist.ActiveLinkColor = System.Drawing.Color.SteelBlue
        Me.linkStopAssist.AutoSize = True
        Me.linkStopAssist.ForeColor = System.Drawing.Color.Peru
        Me.linkStopAssist.LinkColor = System.Drawing.Color.Chocolate
        Me.linkStopAssist.Location = New System.Drawing.Point(561, 108)
        Me.linkStopAssist.Name = "linkStopAssist"
        Me.linkStopAssist.Size = New System.Drawing.Size(68, 15)
        Me.linkStopAssist.TabIndex = 27
        Me.linkStopAssist.TabStop = True
        Me.linkStopAssist.Text = "Input Assist"
        Me.linkStopAssist.VisitedLinkColor = System.Drawing.Color.Chocolate
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(30, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 15)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "String Variables"
        '
        'lviBusstopStringValues
        '
        Me.lviBusstopStringValues.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader4})
        Me.lviBusstopStringValues.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lviBusstopStringValues.FullRowSelect = True
        Me.lviBusstopStringValues.GridLines = True
        Me.lviBusstopStringValues.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lviBusstopStringValues.HideSelection = False
        Me.lviBusstopStringValues.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem4, ListViewItem5, ListViewItem6})
        Me.lviBusstopStringValues.LabelWrap = False
        Me.lviBusstopStringValues.Location = New System.Drawing.Point(33, 129)
        Me.lviBusstopStringValues.MultiSelect = False
        Me.lviBusstopStringValues.Name = "lviBusstopStringValues"
        Me.lviBusstopStringValues.Size = New System.Drawing.Size(596, 181)
        Me.lviBusstopStringValues.TabIndex = 9
        Me.lviBusstopStringValues.UseCompatibleStateImageBehavior = False
        Me.lviBusstopStringValues.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "String"
        Me.ColumnHeader2.Width = 250
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Value"
        Me.ColumnHeader4.Width = 300
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.Controls.Add(Me.txtBusstopName)
        Me.Panel3.Location = New System.Drawing.Point(33, 61)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(300, 24)
        Me.Panel3.TabIndex = 8
        '
        'txtBusstopName
        '
        Me.txtBusstopName.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBusstopName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBusstopName.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBusstopName.Location = New System.Drawing.Point(6, 6)
        Me.txtBusstopName.MaxLength = 1000
        Me.txtBusstopName.Name = "txtBusstopName"
        Me.txtBusstopName.Size = New System.Drawing.Size(288, 12)
        Me.txtBusstopName.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(30, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 15)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Bus Stop Name"
        '
        'cmdRemoveBusstop
        '
        Me.cmdRemoveBusstop.Location = New System.Drawing.Point(148, 386)
        Me.cmdRemoveBusstop.Name = "cmdRemoveBusstop"
        Me.cmdRemoveBusstop.Size = New System.Drawing.Size(69, 31)
        Me.cmdRemoveBusstop.TabIndex = 9
        Me.cmdRemoveBusstop.Text = "Remove"
        Me.cmdRemoveBusstop.UseVisualStyleBackColor = True
        '
        'cmdAddBusstop
        '
        Me.cmdAddBusstop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddBusstop.Location = New System.Drawing.Point(33, 386)
        Me.cmdAddBusstop.Name = "cmdAddBusstop"
        Me.cmdAddBusstop.Size = New System.Drawing.Size(112, 31)
        Me.cmdAddBusstop.TabIndex = 8
        Me.cmdAddBusstop.Text = "Add New"
        Me.cmdAddBusstop.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(30, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(652, 15)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Define ALL bus stops on your map. The order is not important, but you can change " & _
            "it to get a better overview for yourself."
        '
        'TabPage4
        '
        Me.TabPage4.BackgroundImage = CType(resources.GetObject("TabPage4.BackgroundImage"), System.Drawing.Image)
        Me.TabPage4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage4.Controls.Add(Me.listRoutes)
        Me.TabPage4.Controls.Add(Me.grpRouteEdit)
        Me.TabPage4.Controls.Add(Me.cmdRouteRemove)
        Me.TabPage4.Controls.Add(Me.cmdRouteAdd)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage4.Location = New System.Drawing.Point(4, 27)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(933, 483)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "  Routes  "
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'listRoutes
        '
        Me.listRoutes.Cursor = System.Windows.Forms.Cursors.Default
        Me.listRoutes.FormattingEnabled = True
        Me.listRoutes.HorizontalScrollbar = True
        Me.listRoutes.ItemHeight = 15
        Me.listRoutes.Items.AddRange(New Object() {"Bhf Bad Kinzau >> St. Montin", "St. Montin << Bhf Bad Kinzau"})
        Me.listRoutes.Location = New System.Drawing.Point(33, 80)
        Me.listRoutes.Name = "listRoutes"
        Me.listRoutes.Size = New System.Drawing.Size(272, 304)
        Me.listRoutes.TabIndex = 16
        '
        'grpRouteEdit
        '
        Me.grpRouteEdit.Controls.Add(Me.Label32)
        Me.grpRouteEdit.Controls.Add(Me.Label31)
        Me.grpRouteEdit.Controls.Add(Me.Label15)
        Me.grpRouteEdit.Controls.Add(Me.Label13)
        Me.grpRouteEdit.Controls.Add(Me.Label12)
        Me.grpRouteEdit.Controls.Add(Me.cmdRouteStopDown)
        Me.grpRouteEdit.Controls.Add(Me.cmdRouteStopUp)
        Me.grpRouteEdit.Controls.Add(Me.cmdRouteStopRemove)
        Me.grpRouteEdit.Controls.Add(Me.cmdAddStopToRoute)
        Me.grpRouteEdit.Controls.Add(Me.listRouteStops)
        Me.grpRouteEdit.Controls.Add(Me.Label24)
        Me.grpRouteEdit.Controls.Add(Me.listAvStops)
        Me.grpRouteEdit.Controls.Add(Me.cboRouteTerminus)
        Me.grpRouteEdit.Controls.Add(Me.Label23)
        Me.grpRouteEdit.Controls.Add(Me.Panel8)
        Me.grpRouteEdit.Controls.Add(Me.Label20)
        Me.grpRouteEdit.Controls.Add(Me.Label17)
        Me.grpRouteEdit.Controls.Add(Me.Panel7)
        Me.grpRouteEdit.Controls.Add(Me.Label18)
        Me.grpRouteEdit.ForeColor = System.Drawing.Color.SteelBlue
        Me.grpRouteEdit.Location = New System.Drawing.Point(311, 80)
        Me.grpRouteEdit.Name = "grpRouteEdit"
        Me.grpRouteEdit.Size = New System.Drawing.Size(577, 337)
        Me.grpRouteEdit.TabIndex = 15
        Me.grpRouteEdit.TabStop = False
        Me.grpRouteEdit.Text = "Edit Selected Route"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(417, 124)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 15)
        Me.Label32.TabIndex = 35
        Me.Label32.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label32, resources.GetString("Label32.ToolTip"))
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(150, 124)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(14, 15)
        Me.Label31.TabIndex = 34
        Me.Label31.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label31, "All bus stops you defined on your map. The order can be changed on the third tab.")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(376, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 15)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label15, "The terminus the bus should use when selecting this route.")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(142, 41)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(14, 15)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label13, "Route code of this route. It has to be entered after having selected the line on " & _
                "the IBIS device." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The route code must have 2 digits. It has to be uni" & _
                "que for the same line.")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(71, 41)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 15)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "?"
        Me.tipExplanations.SetToolTip(Me.Label12, "Line of this route, consists of at most 3 digits.")
        '
        'cmdRouteStopDown
        '
        Me.cmdRouteStopDown.ForeColor = System.Drawing.Color.Black
        Me.cmdRouteStopDown.Location = New System.Drawing.Point(467, 181)
        Me.cmdRouteStopDown.Name = "cmdRouteStopDown"
        Me.cmdRouteStopDown.Size = New System.Drawing.Size(85, 31)
        Me.cmdRouteStopDown.TabIndex = 23
        Me.cmdRouteStopDown.Text = "\/   Down   \/"
        Me.cmdRouteStopDown.UseVisualStyleBackColor = True
        '
        'cmdRouteStopUp
        '
        Me.cmdRouteStopUp.ForeColor = System.Drawing.Color.Black
        Me.cmdRouteStopUp.Location = New System.Drawing.Point(467, 144)
        Me.cmdRouteStopUp.Name = "cmdRouteStopUp"
        Me.cmdRouteStopUp.Size = New System.Drawing.Size(85, 31)
        Me.cmdRouteStopUp.TabIndex = 22
        Me.cmdRouteStopUp.Text = "/\      Up      /\"
        Me.cmdRouteStopUp.UseVisualStyleBackColor = True
        '
        'cmdRouteStopRemove
        '
        Me.cmdRouteStopRemove.ForeColor = System.Drawing.Color.Black
        Me.cmdRouteStopRemove.Location = New System.Drawing.Point(467, 282)
        Me.cmdRouteStopRemove.Name = "cmdRouteStopRemove"
        Me.cmdRouteStopRemove.Size = New System.Drawing.Size(85, 31)
        Me.cmdRouteStopRemove.TabIndex = 21
        Me.cmdRouteStopRemove.Text = "Remove"
        Me.cmdRouteStopRemove.UseVisualStyleBackColor = True
        '
        'cmdAddStopToRoute
        '
        Me.cmdAddStopToRoute.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddStopToRoute.ForeColor = System.Drawing.Color.Black
        Me.cmdAddStopToRoute.Location = New System.Drawing.Point(229, 185)
        Me.cmdAddStopToRoute.Name = "cmdAddStopToRoute"
        Me.cmdAddStopToRoute.Size = New System.Drawing.Size(36, 64)
        Me.cmdAddStopToRoute.TabIndex = 20
        Me.cmdAddStopToRoute.Text = ">"
        Me.cmdAddStopToRoute.UseVisualStyleBackColor = True
        '
        'listRouteStops
        '
        Me.listRouteStops.Cursor = System.Windows.Forms.Cursors.Default
        Me.listRouteStops.FormattingEnabled = True
        Me.listRouteStops.HorizontalScrollbar = True
        Me.listRouteStops.ItemHeight = 15
        Me.listRouteStops.Location = New System.Drawing.Point(271, 144)
        Me.listRouteStops.Name = "listRouteStops"
        Me.listRouteStops.Size = New System.Drawing.Size(190, 169)
        Me.listRouteStops.TabIndex = 19
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label24.Location = New System.Drawing.Point(268, 123)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(143, 15)
        Me.Label24.TabIndex = 18
        Me.Label24.Text = "Bus Stops On This Route"
        '
        'listAvStops
        '
        Me.listAvStops.Cursor = System.Windows.Forms.Cursors.Default
        Me.listAvStops.FormattingEnabled = True
        Me.listAvStops.HorizontalScrollbar = True
        Me.listAvStops.ItemHeight = 15
        Me.listAvStops.Location = New System.Drawing.Point(33, 144)
        Me.listAvStops.Name = "listAvStops"
        Me.listAvStops.Size = New System.Drawing.Size(190, 169)
        Me.listAvStops.TabIndex = 17
        '
        'cboRouteTerminus
        '
        Me.cboRouteTerminus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRouteTerminus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRouteTerminus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRouteTerminus.FormattingEnabled = True
        Me.cboRouteTerminus.ItemHeight = 15
        Me.cboRouteTerminus.Items.AddRange(New Object() {"Dienstfahrt", "Karthause"})
        Me.cboRouteTerminus.Location = New System.Drawing.Point(194, 60)
        Me.cboRouteTerminus.Name = "cboRouteTerminus"
        Me.cboRouteTerminus.Size = New System.Drawing.Size(233, 23)
        Me.cboRouteTerminus.TabIndex = 16
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label23.Location = New System.Drawing.Point(191, 39)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(179, 15)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "Terminus Display Of This Route"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel8.Controls.Add(Me.txtRoute)
        Me.Panel8.Location = New System.Drawing.Point(104, 61)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(52, 24)
        Me.Panel8.TabIndex = 12
        '
        'txtRoute
        '
        Me.txtRoute.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtRoute.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRoute.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute.Location = New System.Drawing.Point(6, 6)
        Me.txtRoute.MaxLength = 2
        Me.txtRoute.Name = "txtRoute"
        Me.txtRoute.Size = New System.Drawing.Size(40, 12)
        Me.txtRoute.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label20.Location = New System.Drawing.Point(101, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 15)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Route"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label17.Location = New System.Drawing.Point(30, 123)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(114, 15)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "Available Bus Stops"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel7.Controls.Add(Me.txtLine)
        Me.Panel7.Location = New System.Drawing.Point(33, 61)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(52, 24)
        Me.Panel7.TabIndex = 8
        '
        'txtLine
        '
        Me.txtLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtLine.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLine.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLine.Location = New System.Drawing.Point(6, 6)
        Me.txtLine.MaxLength = 3
        Me.txtLine.Name = "txtLine"
        Me.txtLine.Size = New System.Drawing.Size(40, 12)
        Me.txtLine.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label18.Location = New System.Drawing.Point(30, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 15)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Line"
        '
        'cmdRouteRemove
        '
        Me.cmdRouteRemove.Location = New System.Drawing.Point(236, 386)
        Me.cmdRouteRemove.Name = "cmdRouteRemove"
        Me.cmdRouteRemove.Size = New System.Drawing.Size(69, 31)
        Me.cmdRouteRemove.TabIndex = 14
        Me.cmdRouteRemove.Text = "Remove"
        Me.cmdRouteRemove.UseVisualStyleBackColor = True
        '
        'cmdRouteAdd
        '
        Me.cmdRouteAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRouteAdd.Location = New System.Drawing.Point(33, 386)
        Me.cmdRouteAdd.Name = "cmdRouteAdd"
        Me.cmdRouteAdd.Size = New System.Drawing.Size(197, 31)
        Me.cmdRouteAdd.TabIndex = 13
        Me.cmdRouteAdd.Text = "Add New"
        Me.cmdRouteAdd.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(30, 30)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(691, 30)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Edit the routes on your map here. A good tip for better workflow: When adding bus" & _
            " stops to a route, navigate through the left list " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with your keyboard a" & _
            "nd press <Enter> to add the stops to the route."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HOFToolStripMenuItem, Me.mnuDebug, Me.HilfeToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(6, 4, 0, 4)
        Me.MenuStrip1.Size = New System.Drawing.Size(965, 28)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'HOFToolStripMenuItem
        '
        Me.HOFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateNewToolStripMenuItem, Me.OpenHOFToolStripMenuItem, Me.ToolStripSeparator1, Me.mnuSave, Me.mnuSaveAs, Me.ToolStripSeparator4, Me.mnuClose, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.HOFToolStripMenuItem.Image = CType(resources.GetObject("HOFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HOFToolStripMenuItem.Name = "HOFToolStripMenuItem"
        Me.HOFToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.HOFToolStripMenuItem.Text = "File"
        '
        'CreateNewToolStripMenuItem
        '
        Me.CreateNewToolStripMenuItem.Image = CType(resources.GetObject("CreateNewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateNewToolStripMenuItem.Name = "CreateNewToolStripMenuItem"
        Me.CreateNewToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+N"
        Me.CreateNewToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.CreateNewToolStripMenuItem.Text = "Create New"
        '
        'OpenHOFToolStripMenuItem
        '
        Me.OpenHOFToolStripMenuItem.Image = CType(resources.GetObject("OpenHOFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenHOFToolStripMenuItem.Name = "OpenHOFToolStripMenuItem"
        Me.OpenHOFToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+O"
        Me.OpenHOFToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.OpenHOFToolStripMenuItem.Text = "Open..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(192, 6)
        '
        'mnuSave
        '
        Me.mnuSave.Enabled = False
        Me.mnuSave.Image = CType(resources.GetObject("mnuSave.Image"), System.Drawing.Image)
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeyDisplayString = "Ctrl+S"
        Me.mnuSave.Size = New System.Drawing.Size(195, 22)
        Me.mnuSave.Text = "Save"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Enabled = False
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.ShortcutKeyDisplayString = "Ctrl+Shift+S"
        Me.mnuSaveAs.Size = New System.Drawing.Size(195, 22)
        Me.mnuSaveAs.Text = "Save As..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(192, 6)
        '
        'mnuClose
        '
        Me.mnuClose.Enabled = False
        Me.mnuClose.Image = CType(resources.GetObject("mnuClose.Image"), System.Drawing.Image)
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Size = New System.Drawing.Size(195, 22)
        Me.mnuClose.Text = "Close File"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(192, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'mnuDebug
        '
        Me.mnuDebug.Enabled = False
        Me.mnuDebug.Image = CType(resources.GetObject("mnuDebug.Image"), System.Drawing.Image)
        Me.mnuDebug.Name = "mnuDebug"
        Me.mnuDebug.ShortcutKeyDisplayString = ""
        Me.mnuDebug.Size = New System.Drawing.Size(140, 20)
        Me.mnuDebug.Text = "Debug Window (F5)"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowTipOnFieldsToolStripMenuItem, Me.ToolStripSeparator5, Me.OMSIWebsiteToolStripMenuItem, Me.OMSIForumToolStripMenuItem, Me.ToolStripSeparator3, Me.DevelopersWebsiteToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HilfeToolStripMenuItem.Image = CType(resources.GetObject("HilfeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.HilfeToolStripMenuItem.Text = "Help"
        '
        'ShowTipOnFieldsToolStripMenuItem
        '
        Me.ShowTipOnFieldsToolStripMenuItem.Checked = True
        Me.ShowTipOnFieldsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowTipOnFieldsToolStripMenuItem.Name = "ShowTipOnFieldsToolStripMenuItem"
        Me.ShowTipOnFieldsToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ShowTipOnFieldsToolStripMenuItem.Text = "Show Tip On [?] Hover"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(190, 6)
        '
        'OMSIWebsiteToolStripMenuItem
        '
        Me.OMSIWebsiteToolStripMenuItem.Image = CType(resources.GetObject("OMSIWebsiteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OMSIWebsiteToolStripMenuItem.Name = "OMSIWebsiteToolStripMenuItem"
        Me.OMSIWebsiteToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.OMSIWebsiteToolStripMenuItem.Text = "OMSI Website"
        '
        'OMSIForumToolStripMenuItem
        '
        Me.OMSIForumToolStripMenuItem.Image = CType(resources.GetObject("OMSIForumToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OMSIForumToolStripMenuItem.Name = "OMSIForumToolStripMenuItem"
        Me.OMSIForumToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.OMSIForumToolStripMenuItem.Text = "OMSI Forum"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(190, 6)
        '
        'DevelopersWebsiteToolStripMenuItem
        '
        Me.DevelopersWebsiteToolStripMenuItem.Name = "DevelopersWebsiteToolStripMenuItem"
        Me.DevelopersWebsiteToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DevelopersWebsiteToolStripMenuItem.Text = "Developer's Website"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = CType(resources.GetObject("AboutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.Color.SteelBlue
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(144, 20)
        Me.ToolStripMenuItem1.Text = "www.developer.example"
        '
        'lblNoFileOpened
        '
        Me.lblNoFileOpened.AutoSize = True
        Me.lblNoFileOpened.Font = New System.Drawing.Font("Microsoft Sans Serif", 39.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoFileOpened.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblNoFileOpened.Location = New System.Drawing.Point(292, 190)
        Me.lblNoFileOpened.Name = "lblNoFileOpened"
        Me.lblNoFileOpened.Size = New System.Drawing.Size(381, 61)
        Me.lblNoFileOpened.TabIndex = 0
        Me.lblNoFileOpened.Text = "No file opened."
        '
        'lblSaveChangings
        '
        Me.lblSaveChangings.AutoSize = True
        Me.lblSaveChangings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveChangings.ForeColor = System.Drawing.Color.IndianRed
        Me.lblSaveChangings.Image = CType(resources.GetObject("lblSaveChangings.Image"), System.Drawing.Image)
        Me.lblSaveChangings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSaveChangings.Location = New System.Drawing.Point(670, 40)
        Me.lblSaveChangings.Name = "lblSaveChangings"
        Me.lblSaveChangings.Size = New System.Drawing.Size(283, 16)
        Me.lblSaveChangings.TabIndex = 7
        Me.lblSaveChangings.Text = "        Recent changes have not been saved yet."
        Me.lblSaveChangings.Visible = False
        '
        'lblSaveDone
        '
        Me.lblSaveDone.AutoSize = True
        Me.lblSaveDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveDone.ForeColor = System.Drawing.Color.Green
        Me.lblSaveDone.Image = CType(resources.GetObject("lblSaveDone.Image"), System.Drawing.Image)
        Me.lblSaveDone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSaveDone.Location = New System.Drawing.Point(780, 40)
        Me.lblSaveDone.Name = "lblSaveDone"
        Me.lblSaveDone.Size = New System.Drawing.Size(174, 16)
        Me.lblSaveDone.TabIndex = 8
        Me.lblSaveDone.Text = "        File successfully saved."
        Me.lblSaveDone.Visible = False
        '
        'timerHideSaved
        '
        Me.timerHideSaved.Interval = 5000
        '
        'timerEraseCtrl
        '
        Me.timerEraseCtrl.Enabled = True
        Me.timerEraseCtrl.Interval = 2000
        '
        'cmdNFOpen
        '
        Me.cmdNFOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdNFOpen.FlatAppearance.BorderSize = 0
        Me.cmdNFOpen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdNFOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNFOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNFOpen.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdNFOpen.Image = CType(resources.GetObject("cmdNFOpen.Image"), System.Drawing.Image)
        Me.cmdNFOpen.Location = New System.Drawing.Point(411, 346)
        Me.cmdNFOpen.Name = "cmdNFOpen"
        Me.cmdNFOpen.Size = New System.Drawing.Size(143, 34)
        Me.cmdNFOpen.TabIndex = 9
        Me.cmdNFOpen.Text = "  Open File"
        Me.cmdNFOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdNFOpen.UseVisualStyleBackColor = True
        '
        'cmdNFNew
        '
        Me.cmdNFNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdNFNew.FlatAppearance.BorderSize = 0
        Me.cmdNFNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdNFNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNFNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNFNew.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdNFNew.Image = CType(resources.GetObject("cmdNFNew.Image"), System.Drawing.Image)
        Me.cmdNFNew.Location = New System.Drawing.Point(411, 306)
        Me.cmdNFNew.Name = "cmdNFNew"
        Me.cmdNFNew.Size = New System.Drawing.Size(143, 34)
        Me.cmdNFNew.TabIndex = 10
        Me.cmdNFNew.Text = "  Create New"
        Me.cmdNFNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdNFNew.UseVisualStyleBackColor = True
        '
        'tipExplanations
        '
        Me.tipExplanations.AutoPopDelay = 30000
        Me.tipExplanations.BackColor = System.Drawing.Color.White
        Me.tipExplanations.ForeColor = System.Drawing.Color.Black
        Me.tipExplanations.InitialDelay = 0
        Me.tipExplanations.IsBalloon = True
        Me.tipExplanations.ReshowDelay = 100
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(965, 566)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblSaveDone)
        Me.Controls.Add(Me.lblSaveChangings)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblNoFileOpened)
        Me.Controls.Add(Me.cmdNFNew)
        Me.Controls.Add(Me.cmdNFOpen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HOF Creator 1.0"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.grpTerminusEdit.ResumeLayout(False)
        Me.grpTerminusEdit.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.grpBusstop.ResumeLayout(False)
        Me.grpBusstop.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.grpRouteEdit.ResumeLayout(False)
        Me.grpRouteEdit.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
