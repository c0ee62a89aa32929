<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Nx2set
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Nx2set))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.tbxOpen = New System.Windows.Forms.TextBox()
        Me.tbxSave = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblMelding = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cbxInfo = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnOpen
        '
        Me.btnOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpen.Location = New System.Drawing.Point(271, 10)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(51, 23)
        Me.btnOpen.TabIndex = 0
        Me.btnOpen.Text = "Open..."
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'tbxOpen
        '
        Me.tbxOpen.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.tbxOpen.Enabled = False
        Me.tbxOpen.Location = New System.Drawing.Point(12, 12)
        Me.tbxOpen.Name = "tbxOpen"
        Me.tbxOpen.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbxOpen.Size = New System.Drawing.Size(261, 20)
        Me.tbxOpen.TabIndex = 1
        '
        'tbxSave
        '
        Me.tbxSave.BackColor = System.Drawing.Color.White
        Me.tbxSave.Enabled = False
        Me.tbxSave.Location = New System.Drawing.Point(12, 36)
        Me.tbxSave.Name = "tbxSave"
        Me.tbxSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbxSave.Size = New System.Drawing.Size(261, 20)
        Me.tbxSave.TabIndex = 2
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(216, 283)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(106, 13)
        Me.LinkLabel1.TabIndex = 4
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "© 2009 phototools.example"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(84, 283)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Bezoek mijn webpagina's"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInfo.Location = New System.Drawing.Point(12, 105)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Padding = New System.Windows.Forms.Padding(6)
        Me.lblInfo.Size = New System.Drawing.Size(310, 172)
        Me.lblInfo.TabIndex = 3
        Me.lblInfo.Text = resources.GetString("lblInfo.Text")
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "melding:"
        '
        'lblMelding
        '
        Me.lblMelding.BackColor = System.Drawing.Color.PowderBlue
        Me.lblMelding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMelding.Location = New System.Drawing.Point(12, 72)
        Me.lblMelding.Name = "lblMelding"
        Me.lblMelding.Padding = New System.Windows.Forms.Padding(2)
        Me.lblMelding.Size = New System.Drawing.Size(310, 33)
        Me.lblMelding.TabIndex = 6
        Me.lblMelding.Text = "Open een NX 2 set-bestand"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Enabled = False
        Me.Label5.Location = New System.Drawing.Point(183, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(139, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "(Save-naam kun je wijzigen)"
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(271, 34)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(51, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cbxInfo
        '
        Me.cbxInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbxInfo.AutoSize = True
        Me.cbxInfo.Location = New System.Drawing.Point(12, 282)
        Me.cbxInfo.Name = "cbxInfo"
        Me.cbxInfo.Size = New System.Drawing.Size(43, 17)
        Me.cbxInfo.TabIndex = 7
        Me.cbxInfo.Text = "info"
        Me.cbxInfo.UseVisualStyleBackColor = True
        '
        'Nx2set
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(335, 297)
        Me.Controls.Add(Me.cbxInfo)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblMelding)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.tbxSave)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.tbxOpen)
        Me.Controls.Add(Me.Label5)
        Me.Name = "Nx2set"
        Me.Text = "Capture NX 2 Invert Mask"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents tbxOpen As System.Windows.Forms.TextBox
    Friend WithEvents tbxSave As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As Label
    Friend WithEvents lblInfo As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblMelding As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cbxInfo As System.Windows.Forms.CheckBox

End Class
