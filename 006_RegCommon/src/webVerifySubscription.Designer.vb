<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class webVerifySubscription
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(webVerifySubscription))
		Me.wbAcctSel = New System.Windows.Forms.WebBrowser()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.ProcessingLbl = New System.Windows.Forms.Label()
		Me.FormLbl = New System.Windows.Forms.Label()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'wbAcctSel
		'
		Me.wbAcctSel.CausesValidation = False
		Me.wbAcctSel.Location = New System.Drawing.Point(111, 79)
		Me.wbAcctSel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.wbAcctSel.MinimumSize = New System.Drawing.Size(27, 25)
		Me.wbAcctSel.Name = "wbAcctSel"
		Me.wbAcctSel.ScriptErrorsSuppressed = True
		Me.wbAcctSel.ScrollBarsEnabled = False
		Me.wbAcctSel.Size = New System.Drawing.Size(128, 68)
		Me.wbAcctSel.TabIndex = 0
		'
		'PictureBox1
		'
		Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(247, 43)
		Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(139, 127)
		Me.PictureBox1.TabIndex = 24
		Me.PictureBox1.TabStop = False
		Me.PictureBox1.UseWaitCursor = True
		'
		'ProcessingLbl
		'
		Me.ProcessingLbl.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
		Me.ProcessingLbl.Location = New System.Drawing.Point(-1, 43)
		Me.ProcessingLbl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.ProcessingLbl.Name = "ProcessingLbl"
		Me.ProcessingLbl.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
		Me.ProcessingLbl.Size = New System.Drawing.Size(240, 127)
		Me.ProcessingLbl.TabIndex = 23
		Me.ProcessingLbl.Text = "We are verifying your subscription." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please Wait....  "
		Me.ProcessingLbl.UseWaitCursor = True
		'
		'FormLbl
		'
		Me.FormLbl.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.FormLbl.Dock = System.Windows.Forms.DockStyle.Top
		Me.FormLbl.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormLbl.ForeColor = System.Drawing.SystemColors.ControlLightLight
		Me.FormLbl.Location = New System.Drawing.Point(0, 0)
		Me.FormLbl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.FormLbl.Name = "FormLbl"
		Me.FormLbl.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
		Me.FormLbl.Size = New System.Drawing.Size(399, 39)
		Me.FormLbl.TabIndex = 22
		Me.FormLbl.Text = "Processing...."
		Me.FormLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.FormLbl.UseWaitCursor = True
		'
		'webVerifySubscription
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(399, 172)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.ProcessingLbl)
		Me.Controls.Add(Me.FormLbl)
		Me.Controls.Add(Me.wbAcctSel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "webVerifySubscription"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Verifying Subscription"
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents wbAcctSel As WebBrowser
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents ProcessingLbl As Label
	Friend WithEvents FormLbl As Label
End Class
