Option Strict Off
Option Explicit On
Partial Class Helpbox
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Helpbox))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.exit_Renamed = New System.Windows.Forms.Button
        Me.Robbins2 = New System.Windows.Forms.Label
        Me.Robbins = New System.Windows.Forms.Label
        Me.Volk2 = New System.Windows.Forms.Label
        Me.Volk = New System.Windows.Forms.Label
        Me.Hoffmann2 = New System.Windows.Forms.Label
        Me.Hoffmann = New System.Windows.Forms.Label
        Me.Sacks2 = New System.Windows.Forms.Label
        Me.sacks = New System.Windows.Forms.Label
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'exit_Renamed
        '
        Me.exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.exit_Renamed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.exit_Renamed.Location = New System.Drawing.Point(232, 528)
        Me.exit_Renamed.Name = "exit_Renamed"
        Me.exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.exit_Renamed.Size = New System.Drawing.Size(49, 25)
        Me.exit_Renamed.TabIndex = 0
        Me.exit_Renamed.Text = "Close"
        '
        'Robbins2
        '
        Me.Robbins2.BackColor = System.Drawing.SystemColors.Control
        Me.Robbins2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Robbins2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Robbins2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Robbins2.Location = New System.Drawing.Point(40, 464)
        Me.Robbins2.Name = "Robbins2"
        Me.Robbins2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Robbins2.Size = New System.Drawing.Size(153, 33)
        Me.Robbins2.TabIndex = 9
        Me.Robbins2.Text = "Robbins2"
        '
        'Robbins
        '
        Me.Robbins.BackColor = System.Drawing.SystemColors.Control
        Me.Robbins.Cursor = System.Windows.Forms.Cursors.Default
        Me.Robbins.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Robbins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Robbins.Location = New System.Drawing.Point(16, 432)
        Me.Robbins.Name = "Robbins"
        Me.Robbins.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Robbins.Size = New System.Drawing.Size(177, 33)
        Me.Robbins.TabIndex = 8
        Me.Robbins.Text = "Robbins"
        '
        'Volk2
        '
        Me.Volk2.BackColor = System.Drawing.SystemColors.Control
        Me.Volk2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Volk2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Volk2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Volk2.Location = New System.Drawing.Point(40, 400)
        Me.Volk2.Name = "Volk2"
        Me.Volk2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Volk2.Size = New System.Drawing.Size(153, 33)
        Me.Volk2.TabIndex = 7
        Me.Volk2.Text = "Volk2"
        '
        'Volk
        '
        Me.Volk.BackColor = System.Drawing.SystemColors.Control
        Me.Volk.Cursor = System.Windows.Forms.Cursors.Default
        Me.Volk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Volk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Volk.Location = New System.Drawing.Point(16, 352)
        Me.Volk.Name = "Volk"
        Me.Volk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Volk.Size = New System.Drawing.Size(177, 41)
        Me.Volk.TabIndex = 6
        Me.Volk.Text = "Volk"
        '
        'Hoffmann2
        '
        Me.Hoffmann2.BackColor = System.Drawing.SystemColors.Control
        Me.Hoffmann2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Hoffmann2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hoffmann2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Hoffmann2.Location = New System.Drawing.Point(40, 280)
        Me.Hoffmann2.Name = "Hoffmann2"
        Me.Hoffmann2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Hoffmann2.Size = New System.Drawing.Size(153, 65)
        Me.Hoffmann2.TabIndex = 5
        Me.Hoffmann2.Text = "Hoffmann2"
        '
        'Hoffmann
        '
        Me.Hoffmann.BackColor = System.Drawing.SystemColors.Control
        Me.Hoffmann.Cursor = System.Windows.Forms.Cursors.Default
        Me.Hoffmann.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hoffmann.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Hoffmann.Location = New System.Drawing.Point(16, 160)
        Me.Hoffmann.Name = "Hoffmann"
        Me.Hoffmann.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Hoffmann.Size = New System.Drawing.Size(161, 113)
        Me.Hoffmann.TabIndex = 4
        Me.Hoffmann.Text = "Hoffmann"
        '
        'Sacks2
        '
        Me.Sacks2.BackColor = System.Drawing.SystemColors.Control
        Me.Sacks2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Sacks2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sacks2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Sacks2.Location = New System.Drawing.Point(40, 88)
        Me.Sacks2.Name = "Sacks2"
        Me.Sacks2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Sacks2.Size = New System.Drawing.Size(153, 65)
        Me.Sacks2.TabIndex = 3
        Me.Sacks2.Text = "sacks2"
        '
        'sacks
        '
        Me.sacks.BackColor = System.Drawing.SystemColors.Control
        Me.sacks.Cursor = System.Windows.Forms.Cursors.Default
        Me.sacks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sacks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sacks.Location = New System.Drawing.Point(16, 16)
        Me.sacks.Name = "sacks"
        Me.sacks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sacks.Size = New System.Drawing.Size(153, 65)
        Me.sacks.TabIndex = 2
        Me.sacks.Text = "sacks"
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(200, 16)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(306, 475)
        Me.Image1.TabIndex = 10
        Me.Image1.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(40, 496)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(440, 23)
        Me.LinkLabel1.TabIndex = 11
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.xlibris.com/GalensLectures.html"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Helpbox
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(531, 560)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.exit_Renamed)
        Me.Controls.Add(Me.Robbins2)
        Me.Controls.Add(Me.Robbins)
        Me.Controls.Add(Me.Volk2)
        Me.Controls.Add(Me.Volk)
        Me.Controls.Add(Me.Hoffmann2)
        Me.Controls.Add(Me.Hoffmann)
        Me.Controls.Add(Me.Sacks2)
        Me.Controls.Add(Me.sacks)
        Me.Controls.Add(Me.Image1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(140, 0)
        Me.MaximumSize = New System.Drawing.Size(539, 594)
        Me.MinimumSize = New System.Drawing.Size(539, 594)
        Me.Name = "Helpbox"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "GALEN'S LECTURES by Mark Galdenex"
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents exit_Renamed As System.Windows.Forms.Button
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Robbins2 As System.Windows.Forms.Label
    Public WithEvents Robbins As System.Windows.Forms.Label
    Public WithEvents Volk2 As System.Windows.Forms.Label
    Public WithEvents Volk As System.Windows.Forms.Label
    Public WithEvents Hoffmann2 As System.Windows.Forms.Label
    Public WithEvents Hoffmann As System.Windows.Forms.Label
    Public WithEvents Sacks2 As System.Windows.Forms.Label
    Public WithEvents sacks As System.Windows.Forms.Label
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
#End Region 
End Class
