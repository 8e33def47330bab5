<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.lblLogFolder = New System.Windows.Forms.Label
        Me.txtLogFolder = New System.Windows.Forms.TextBox
        Me.lblUsersContains = New System.Windows.Forms.Label
        Me.txtUsersContains = New System.Windows.Forms.TextBox
        Me.lblHostsContains = New System.Windows.Forms.Label
        Me.txtHostsContains = New System.Windows.Forms.TextBox
        Me.lblMaxLines = New System.Windows.Forms.Label
        Me.numMaxLines = New System.Windows.Forms.NumericUpDown
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        CType(Me.numMaxLines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLogFolder
        '
        Me.lblLogFolder.AutoSize = True
        Me.lblLogFolder.Location = New System.Drawing.Point(12, 15)
        Me.lblLogFolder.Name = "lblLogFolder"
        Me.lblLogFolder.Text = "Log folder:"
        '
        'txtLogFolder
        '
        Me.txtLogFolder.Location = New System.Drawing.Point(110, 12)
        Me.txtLogFolder.Name = "txtLogFolder"
        Me.txtLogFolder.Size = New System.Drawing.Size(260, 20)
        Me.txtLogFolder.TabIndex = 0
        '
        'lblUsersContains
        '
        Me.lblUsersContains.AutoSize = True
        Me.lblUsersContains.Location = New System.Drawing.Point(12, 41)
        Me.lblUsersContains.Name = "lblUsersContains"
        Me.lblUsersContains.Text = "Users contains:"
        '
        'txtUsersContains
        '
        Me.txtUsersContains.Location = New System.Drawing.Point(110, 38)
        Me.txtUsersContains.Name = "txtUsersContains"
        Me.txtUsersContains.Size = New System.Drawing.Size(260, 20)
        Me.txtUsersContains.TabIndex = 1
        '
        'lblHostsContains
        '
        Me.lblHostsContains.AutoSize = True
        Me.lblHostsContains.Location = New System.Drawing.Point(12, 67)
        Me.lblHostsContains.Name = "lblHostsContains"
        Me.lblHostsContains.Text = "Hosts contains:"
        '
        'txtHostsContains
        '
        Me.txtHostsContains.Location = New System.Drawing.Point(110, 64)
        Me.txtHostsContains.Name = "txtHostsContains"
        Me.txtHostsContains.Size = New System.Drawing.Size(260, 20)
        Me.txtHostsContains.TabIndex = 2
        '
        'lblMaxLines
        '
        Me.lblMaxLines.AutoSize = True
        Me.lblMaxLines.Location = New System.Drawing.Point(12, 93)
        Me.lblMaxLines.Name = "lblMaxLines"
        Me.lblMaxLines.Text = "Max lines:"
        '
        'numMaxLines
        '
        Me.numMaxLines.Location = New System.Drawing.Point(110, 90)
        Me.numMaxLines.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numMaxLines.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMaxLines.Name = "numMaxLines"
        Me.numMaxLines.Size = New System.Drawing.Size(80, 20)
        Me.numMaxLines.TabIndex = 3
        Me.numMaxLines.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(214, 124)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(295, 124)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(382, 159)
        Me.Controls.Add(Me.lblLogFolder)
        Me.Controls.Add(Me.txtLogFolder)
        Me.Controls.Add(Me.lblUsersContains)
        Me.Controls.Add(Me.txtUsersContains)
        Me.Controls.Add(Me.lblHostsContains)
        Me.Controls.Add(Me.txtHostsContains)
        Me.Controls.Add(Me.lblMaxLines)
        Me.Controls.Add(Me.numMaxLines)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        CType(Me.numMaxLines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLogFolder As System.Windows.Forms.Label
    Friend WithEvents txtLogFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblUsersContains As System.Windows.Forms.Label
    Friend WithEvents txtUsersContains As System.Windows.Forms.TextBox
    Friend WithEvents lblHostsContains As System.Windows.Forms.Label
    Friend WithEvents txtHostsContains As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxLines As System.Windows.Forms.Label
    Friend WithEvents numMaxLines As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
