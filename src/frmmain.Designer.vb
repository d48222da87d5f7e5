<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        Me.lblstatus = New System.Windows.Forms.Label
        Me.btncreate = New System.Windows.Forms.Button
        Me.Progress = New System.Windows.Forms.ProgressBar
        Me.timrrestore = New System.Windows.Forms.Timer(Me.components)
        Me.lnktwc = New System.Windows.Forms.LinkLabel
        Me.txtname = New System.Windows.Forms.TextBox
        Me.btnexit = New System.Windows.Forms.Button
        Me.lblname = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblstatus
        '
        Me.lblstatus.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.Location = New System.Drawing.Point(-2, 158)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(392, 18)
        Me.lblstatus.TabIndex = 0
        Me.lblstatus.Text = "Generating Restore Point, Please Wait"
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblstatus.Visible = False
        '
        'btncreate
        '
        Me.btncreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncreate.Location = New System.Drawing.Point(202, 58)
        Me.btncreate.Name = "btncreate"
        Me.btncreate.Size = New System.Drawing.Size(151, 25)
        Me.btncreate.TabIndex = 2
        Me.btncreate.Text = "Create Restore Point"
        Me.btncreate.UseVisualStyleBackColor = True
        '
        'Progress
        '
        Me.Progress.Location = New System.Drawing.Point(-2, 179)
        Me.Progress.Name = "Progress"
        Me.Progress.Size = New System.Drawing.Size(401, 23)
        Me.Progress.Step = 20
        Me.Progress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.Progress.TabIndex = 3
        '
        'timrrestore
        '
        '
        'lnktwc
        '
        Me.lnktwc.AutoSize = True
        Me.lnktwc.BackColor = System.Drawing.Color.Transparent
        Me.lnktwc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lnktwc.Enabled = False
        Me.lnktwc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnktwc.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lnktwc.Location = New System.Drawing.Point(205, 115)
        Me.lnktwc.Name = "lnktwc"
        Me.lnktwc.Size = New System.Drawing.Size(148, 16)
        Me.lnktwc.TabIndex = 4
        Me.lnktwc.TabStop = True
        Me.lnktwc.Text = "Visit Publisher Website"
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(182, 32)
        Me.txtname.MaxLength = 30
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(188, 20)
        Me.txtname.TabIndex = 5
        Me.txtname.Text = "Enter name"
        '
        'btnexit
        '
        Me.btnexit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.Location = New System.Drawing.Point(202, 87)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(151, 25)
        Me.btnexit.TabIndex = 6
        Me.btnexit.Text = "Exit"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'lblname
        '
        Me.lblname.BackColor = System.Drawing.SystemColors.Window
        Me.lblname.Location = New System.Drawing.Point(163, 9)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(227, 16)
        Me.lblname.TabIndex = 7
        Me.lblname.Text = "Name your RestorePoint up to 30  Characters"
        '
        'frmmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.QuickRestoreMaker.My.Resources.Resources.qrmbg1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(392, 198)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblname)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.lnktwc)
        Me.Controls.Add(Me.Progress)
        Me.Controls.Add(Me.btncreate)
        Me.Controls.Add(Me.txtname)
        Me.Controls.Add(Me.lblstatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quick Restore Maker v2b   Customizeable"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents btncreate As System.Windows.Forms.Button
    Friend WithEvents Progress As System.Windows.Forms.ProgressBar
    Friend WithEvents timrrestore As System.Windows.Forms.Timer
    Friend WithEvents lnktwc As System.Windows.Forms.LinkLabel
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents lblname As System.Windows.Forms.Label
End Class
