<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StringEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panMask = New System.Windows.Forms.Panel()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblStringName = New System.Windows.Forms.Label()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panNoMask = New System.Windows.Forms.Panel()
        Me.txtValueUnlimited = New System.Windows.Forms.TextBox()
        Me.panMask.SuspendLayout()
        Me.panNoMask.SuspendLayout()
        Me.SuspendLayout()
        '
        'panMask
        '
        Me.panMask.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.panMask.Controls.Add(Me.MaskedTextBox1)
        Me.panMask.Location = New System.Drawing.Point(33, 109)
        Me.panMask.Name = "panMask"
        Me.panMask.Size = New System.Drawing.Size(300, 24)
        Me.panMask.TabIndex = 10
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MaskedTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MaskedTextBox1.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskedTextBox1.Location = New System.Drawing.Point(6, 6)
        Me.MaskedTextBox1.Mask = "CCCCCCCCCCCCCCCC"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.PromptChar = Global.Microsoft.VisualBasic.ChrW(176)
        Me.MaskedTextBox1.Size = New System.Drawing.Size(288, 12)
        Me.MaskedTextBox1.SkipLiterals = False
        Me.MaskedTextBox1.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(30, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Value"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(30, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 15)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "String"
        '
        'lblStringName
        '
        Me.lblStringName.AutoSize = True
        Me.lblStringName.ForeColor = System.Drawing.Color.Black
        Me.lblStringName.Location = New System.Drawing.Point(30, 48)
        Me.lblStringName.Name = "lblStringName"
        Me.lblStringName.Size = New System.Drawing.Size(96, 15)
        Me.lblStringName.TabIndex = 13
        Me.lblStringName.Text = "< String Name >"
        '
        'lblFont
        '
        Me.lblFont.ForeColor = System.Drawing.Color.Gray
        Me.lblFont.Location = New System.Drawing.Point(121, 88)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(212, 18)
        Me.lblFont.TabIndex = 14
        Me.lblFont.Text = "16 characters, UPPERCASE only"
        Me.lblFont.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(221, 211)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 31)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(30, 139)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(303, 43)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "The ° is used as a replacement character which helps to center text on displays. I" & _
    "t will not be visible in OMSI."
        '
        'panNoMask
        '
        Me.panNoMask.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.panNoMask.Controls.Add(Me.txtValueUnlimited)
        Me.panNoMask.Location = New System.Drawing.Point(33, 158)
        Me.panNoMask.Name = "panNoMask"
        Me.panNoMask.Size = New System.Drawing.Size(300, 24)
        Me.panNoMask.TabIndex = 17
        '
        'txtValueUnlimited
        '
        Me.txtValueUnlimited.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtValueUnlimited.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtValueUnlimited.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValueUnlimited.Location = New System.Drawing.Point(6, 6)
        Me.txtValueUnlimited.Name = "txtValueUnlimited"
        Me.txtValueUnlimited.Size = New System.Drawing.Size(288, 12)
        Me.txtValueUnlimited.TabIndex = 2
        '
        'StringEdit
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(364, 269)
        Me.Controls.Add(Me.panNoMask)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblFont)
        Me.Controls.Add(Me.lblStringName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.panMask)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StringEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit String Value"
        Me.panMask.ResumeLayout(False)
        Me.panMask.PerformLayout()
        Me.panNoMask.ResumeLayout(False)
        Me.panNoMask.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panMask As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblStringName As System.Windows.Forms.Label
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panNoMask As System.Windows.Forms.Panel
    Friend WithEvents txtValueUnlimited As System.Windows.Forms.TextBox
End Class
