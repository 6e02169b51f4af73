<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectAcct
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
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.AcctDG = New System.Windows.Forms.DataGridView
        Me.AcctType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AcctID = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.AcctDG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.OK_Button.Location = New System.Drawing.Point(125, 176)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Continue"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(302, 41)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Your import file contains multiple accounts.  Please select/highlight the account" & _
            " to import and click Continue."
        '
        'AcctDG
        '
        Me.AcctDG.AllowUserToAddRows = False
        Me.AcctDG.AllowUserToDeleteRows = False
        Me.AcctDG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AcctDG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AcctDG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AcctType, Me.AcctID})
        Me.AcctDG.Location = New System.Drawing.Point(12, 53)
        Me.AcctDG.Name = "AcctDG"
        Me.AcctDG.ReadOnly = True
        Me.AcctDG.Size = New System.Drawing.Size(293, 104)
        Me.AcctDG.TabIndex = 4
        '
        'AcctType
        '
        Me.AcctType.DataPropertyName = "AcctType"
        Me.AcctType.HeaderText = "Account Type"
        Me.AcctType.Name = "AcctType"
        Me.AcctType.ReadOnly = True
        Me.AcctType.Visible = False
        Me.AcctType.Width = 150
        '
        'AcctID
        '
        Me.AcctID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.AcctID.DataPropertyName = "AcctID"
        Me.AcctID.HeaderText = "Account Number"
        Me.AcctID.Name = "AcctID"
        Me.AcctID.ReadOnly = True
        '
        'SelectAcct
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(317, 211)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.AcctDG)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectAcct"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Account"
        CType(Me.AcctDG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AcctDG As System.Windows.Forms.DataGridView
    Friend WithEvents AcctType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AcctID As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
