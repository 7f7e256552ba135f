<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Debug
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Debug))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtDebugReport = New System.Windows.Forms.TextBox()
        Me.lblValid = New System.Windows.Forms.Label()
        Me.lblProblems = New System.Windows.Forms.Label()
        Me.picDebugging = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picDebugging, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(30, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(603, 48)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "This helpful feature checks your data for missing values and logical errors. The " & _
    "window can stay opened while working in HOF Creator."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(30, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Debug Window"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(509, 114)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 31)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Start Debugging"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtDebugReport
        '
        Me.txtDebugReport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDebugReport.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDebugReport.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDebugReport.ForeColor = System.Drawing.Color.SteelBlue
        Me.txtDebugReport.Location = New System.Drawing.Point(39, 151)
        Me.txtDebugReport.Multiline = True
        Me.txtDebugReport.Name = "txtDebugReport"
        Me.txtDebugReport.ReadOnly = True
        Me.txtDebugReport.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDebugReport.Size = New System.Drawing.Size(606, 223)
        Me.txtDebugReport.TabIndex = 5
        '
        'lblValid
        '
        Me.lblValid.AutoSize = True
        Me.lblValid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValid.ForeColor = System.Drawing.Color.Green
        Me.lblValid.Image = CType(resources.GetObject("lblValid.Image"), System.Drawing.Image)
        Me.lblValid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblValid.Location = New System.Drawing.Point(36, 122)
        Me.lblValid.Name = "lblValid"
        Me.lblValid.Size = New System.Drawing.Size(225, 16)
        Me.lblValid.TabIndex = 10
        Me.lblValid.Text = "        Congratulations, your file is valid!"
        Me.lblValid.Visible = False
        '
        'lblProblems
        '
        Me.lblProblems.AutoSize = True
        Me.lblProblems.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProblems.ForeColor = System.Drawing.Color.IndianRed
        Me.lblProblems.Image = CType(resources.GetObject("lblProblems.Image"), System.Drawing.Image)
        Me.lblProblems.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblProblems.Location = New System.Drawing.Point(36, 122)
        Me.lblProblems.Name = "lblProblems"
        Me.lblProblems.Size = New System.Drawing.Size(158, 16)
        Me.lblProblems.TabIndex = 9
        Me.lblProblems.Text = "        8 problems detected."
        Me.lblProblems.Visible = False
        '
        'picDebugging
        '
        Me.picDebugging.Image = CType(resources.GetObject("picDebugging.Image"), System.Drawing.Image)
        Me.picDebugging.Location = New System.Drawing.Point(39, 114)
        Me.picDebugging.Name = "picDebugging"
        Me.picDebugging.Size = New System.Drawing.Size(32, 32)
        Me.picDebugging.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDebugging.TabIndex = 11
        Me.picDebugging.TabStop = False
        Me.picDebugging.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1300
        '
        'Debug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(684, 412)
        Me.Controls.Add(Me.picDebugging)
        Me.Controls.Add(Me.lblValid)
        Me.Controls.Add(Me.lblProblems)
        Me.Controls.Add(Me.txtDebugReport)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(700, 450)
        Me.Name = "Debug"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Debug Window"
        CType(Me.picDebugging, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtDebugReport As System.Windows.Forms.TextBox
    Friend WithEvents lblValid As System.Windows.Forms.Label
    Friend WithEvents lblProblems As System.Windows.Forms.Label
    Friend WithEvents picDebugging As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
