Imports Microsoft.VisualBasic.PowerPacks
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ListControl))
    Me.dataGridView1 = New System.Windows.Forms.DataGridView()
    Me.pnlProgress = New System.Windows.Forms.Panel()
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.lblProgress = New System.Windows.Forms.Label()
    Me.btnStop = New System.Windows.Forms.Button()
    Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
    Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
    Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.TitleControl2 = New ISAMonitor.TitleControl()
    Me.TitleControl1 = New ISAMonitor.TitleControl()
    CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).BeginInit
    Me.pnlProgress.SuspendLayout
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit
    Me.SuspendLayout
    '
    'dataGridView1
    '
    Me.dataGridView1.AllowUserToAddRows = false
    Me.dataGridView1.AllowUserToDeleteRows = false
    Me.dataGridView1.AllowUserToResizeColumns = false
    Me.dataGridView1.AllowUserToResizeRows = false
    Me.dataGridView1.BackgroundColor = System.Drawing.SystemColors.Window
    Me.dataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    Me.dataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.dataGridView1.GridColor = System.Drawing.SystemColors.InactiveBorder
    Me.dataGridView1.Location = New System.Drawing.Point(0, 24)
    Me.dataGridView1.Name = "dataGridView1"
    Me.dataGridView1.ReadOnly = true
    Me.dataGridView1.RowHeadersVisible = false
    Me.dataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    Me.dataGridView1.RowTemplate.DividerHeight = 1
    Me.dataGridView1.RowTemplate.Height = 35
    Me.dataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dataGridView1.Size = New System.Drawing.Size(538, 394)
    Me.dataGridView1.TabIndex = 4
    '
    'pnlProgress
    '
    Me.pnlProgress.BackColor = System.Drawing.SystemColors.Control
    Me.pnlProgress.Controls.Add(Me.PictureBox1)
    Me.pnlProgress.Controls.Add(Me.TitleControl2)
    Me.pnlProgress.Controls.Add(Me.lblProgress)
    Me.pnlProgress.Controls.Add(Me.btnStop)
    Me.pnlProgress.Controls.Add(Me.ProgressBar1)
    Me.pnlProgress.Controls.Add(Me.ShapeContainer1)
    Me.pnlProgress.Location = New System.Drawing.Point(40, 64)
    Me.pnlProgress.Name = "pnlProgress"
    Me.pnlProgress.Size = New System.Drawing.Size(232, 80)
    Me.pnlProgress.TabIndex = 6
    Me.pnlProgress.Visible = false
    '
    'PictureBox1
    '
    Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"),System.Drawing.Image)
    Me.PictureBox1.Location = New System.Drawing.Point(10, 40)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
    Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.PictureBox1.TabIndex = 5
    Me.PictureBox1.TabStop = false
    '
    'lblProgress
    '
    Me.lblProgress.BackColor = System.Drawing.Color.Transparent
    Me.lblProgress.Location = New System.Drawing.Point(32, 32)
    Me.lblProgress.Name = "lblProgress"
    Me.lblProgress.Size = New System.Drawing.Size(184, 32)
    Me.lblProgress.TabIndex = 2
    Me.lblProgress.Text = "Progress..."
    Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'btnStop
    '
    Me.btnStop.Location = New System.Drawing.Point(80, 104)
    Me.btnStop.Name = "btnStop"
    Me.btnStop.Size = New System.Drawing.Size(72, 24)
    Me.btnStop.TabIndex = 1
    Me.btnStop.Text = "Stop"
    Me.btnStop.UseVisualStyleBackColor = true
    '
    'ProgressBar1
    '
    Me.ProgressBar1.Location = New System.Drawing.Point(8, 80)
    Me.ProgressBar1.MarqueeAnimationSpeed = 50
    Me.ProgressBar1.Name = "ProgressBar1"
    Me.ProgressBar1.Size = New System.Drawing.Size(216, 16)
    Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
    Me.ProgressBar1.TabIndex = 0
    '
    'ShapeContainer1
    '
    Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
    Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
    Me.ShapeContainer1.Name = "ShapeContainer1"
    Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
    Me.ShapeContainer1.Size = New System.Drawing.Size(232, 80)
    Me.ShapeContainer1.TabIndex = 4
    Me.ShapeContainer1.TabStop = false
    '
    'RectangleShape1
    '
    Me.RectangleShape1.FillColor = System.Drawing.Color.Silver
    Me.RectangleShape1.FillGradientColor = System.Drawing.Color.White
    Me.RectangleShape1.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.Vertical
    Me.RectangleShape1.Location = New System.Drawing.Point(0, 23)
    Me.RectangleShape1.Name = "RectangleShape1"
    Me.RectangleShape1.Size = New System.Drawing.Size(231, 56)
    '
    'TitleControl2
    '
    Me.TitleControl2.Dock = System.Windows.Forms.DockStyle.Top
    Me.TitleControl2.Location = New System.Drawing.Point(0, 0)
    Me.TitleControl2.Name = "TitleControl2"
    Me.TitleControl2.Picture = CType(resources.GetObject("TitleControl2.Picture"),System.Drawing.Image)
    Me.TitleControl2.Size = New System.Drawing.Size(232, 24)
    Me.TitleControl2.TabIndex = 3
    Me.TitleControl2.Title = "Progress"
    '
    'TitleControl1
    '
    Me.TitleControl1.Dock = System.Windows.Forms.DockStyle.Top
    Me.TitleControl1.Location = New System.Drawing.Point(0, 0)
    Me.TitleControl1.Name = "TitleControl1"
    Me.TitleControl1.Picture = CType(resources.GetObject("TitleControl1.Picture"),System.Drawing.Image)
    Me.TitleControl1.Size = New System.Drawing.Size(538, 24)
    Me.TitleControl1.TabIndex = 7
    Me.TitleControl1.Title = "Label1"
    '
    'ListControl
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.pnlProgress)
    Me.Controls.Add(Me.dataGridView1)
    Me.Controls.Add(Me.TitleControl1)
    Me.Name = "ListControl"
    Me.Size = New System.Drawing.Size(538, 418)
    CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).EndInit
    Me.pnlProgress.ResumeLayout(false)
    Me.pnlProgress.PerformLayout
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit
    Me.ResumeLayout(false)

End Sub
    Private WithEvents dataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents TitleControl1 As TitleControl
    Friend WithEvents TitleControl2 As ISAMonitor.TitleControl
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
