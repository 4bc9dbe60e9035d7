<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.btnExit = New System.Windows.Forms.Button
        Me.pctBookIt = New System.Windows.Forms.PictureBox
        Me.pctBlueLine = New System.Windows.Forms.PictureBox
        Me.lnkRENMEDEX = New System.Windows.Forms.LinkLabel
        Me.txtVersion = New System.Windows.Forms.TextBox
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        CType(Me.pctBookIt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctBlueLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(485, 213)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "E&xit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'pctBookIt
        '
        Me.pctBookIt.Image = CType(resources.GetObject("pctBookIt.Image"), System.Drawing.Image)
        Me.pctBookIt.Location = New System.Drawing.Point(-55, -3)
        Me.pctBookIt.Name = "pctBookIt"
        Me.pctBookIt.Size = New System.Drawing.Size(206, 75)
        Me.pctBookIt.TabIndex = 2
        Me.pctBookIt.TabStop = False
        '
        'pctBlueLine
        '
        Me.pctBlueLine.Image = CType(resources.GetObject("pctBlueLine.Image"), System.Drawing.Image)
        Me.pctBlueLine.Location = New System.Drawing.Point(2, 197)
        Me.pctBlueLine.Name = "pctBlueLine"
        Me.pctBlueLine.Size = New System.Drawing.Size(569, 10)
        Me.pctBlueLine.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctBlueLine.TabIndex = 3
        Me.pctBlueLine.TabStop = False
        '
        'lnkRENMEDEX
        '
        Me.lnkRENMEDEX.AutoSize = True
        Me.lnkRENMEDEX.Location = New System.Drawing.Point(218, 220)
        Me.lnkRENMEDEX.Name = "lnkRENMEDEX"
        Me.lnkRENMEDEX.Size = New System.Drawing.Size(137, 13)
        Me.lnkRENMEDEX.TabIndex = 1
        Me.lnkRENMEDEX.TabStop = True
        Me.lnkRENMEDEX.Text = "http://www.bookmark-tools.example/wiki"
        '
        'txtVersion
        '
        Me.txtVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVersion.Location = New System.Drawing.Point(167, 115)
        Me.txtVersion.Multiline = True
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        Me.txtVersion.Size = New System.Drawing.Size(379, 46)
        Me.txtVersion.TabIndex = 2
        Me.txtVersion.TabStop = False
        Me.txtVersion.Text = "Version {0}.{1:0}"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCompanyName.Location = New System.Drawing.Point(167, 30)
        Me.txtCompanyName.Multiline = True
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.ReadOnly = True
        Me.txtCompanyName.Size = New System.Drawing.Size(379, 27)
        Me.txtCompanyName.TabIndex = 4
        Me.txtCompanyName.TabStop = False
        '
        'txtDescription
        '
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescription.Location = New System.Drawing.Point(167, 63)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ReadOnly = True
        Me.txtDescription.Size = New System.Drawing.Size(379, 46)
        Me.txtDescription.TabIndex = 5
        Me.txtDescription.TabStop = False
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(573, 245)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.txtVersion)
        Me.Controls.Add(Me.lnkRENMEDEX)
        Me.Controls.Add(Me.pctBlueLine)
        Me.Controls.Add(Me.pctBookIt)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Bookmark Manager"
        CType(Me.pctBookIt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctBlueLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents pctBookIt As System.Windows.Forms.PictureBox
    Friend WithEvents pctBlueLine As System.Windows.Forms.PictureBox
    Friend WithEvents lnkRENMEDEX As System.Windows.Forms.LinkLabel
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
End Class
