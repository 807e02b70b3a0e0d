Partial Class EULA
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents EULAaccept As System.Windows.Forms.CheckBox
    Friend WithEvents EULAdecline As System.Windows.Forms.CheckBox
    Friend WithEvents EULAbutton1 As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.EULAbutton1 = New System.Windows.Forms.Button
        Me.EULAaccept = New System.Windows.Forms.CheckBox
        Me.EULAdecline = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(16, 16)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(392, 240)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'EULAbutton1
        '
        Me.EULAbutton1.Location = New System.Drawing.Point(304, 280)
        Me.EULAbutton1.Name = "EULAbutton1"
        Me.EULAbutton1.TabIndex = 1
        Me.EULAbutton1.Text = "Enter"
        '
        'EULAaccept
        '
        Me.EULAaccept.Location = New System.Drawing.Point(40, 280)
        Me.EULAaccept.Name = "EULAaccept"
        Me.EULAaccept.Size = New System.Drawing.Size(80, 24)
        Me.EULAaccept.TabIndex = 2
        Me.EULAaccept.Text = "I accept."
        '
        'EULAdecline
        '
        Me.EULAdecline.Location = New System.Drawing.Point(152, 280)
        Me.EULAdecline.Name = "EULAdecline"
        Me.EULAdecline.Size = New System.Drawing.Size(72, 24)
        Me.EULAdecline.TabIndex = 3
        Me.EULAdecline.Text = "I Decline"
        '
        'EULA
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(424, 318)
        Me.Controls.Add(Me.EULAdecline)
        Me.Controls.Add(Me.EULAaccept)
        Me.Controls.Add(Me.EULAbutton1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.MaximumSize = New System.Drawing.Size(432, 352)
        Me.MinimumSize = New System.Drawing.Size(432, 352)
        Me.Name = "EULA"
        Me.Text = "Papertape Calculator 1.0"
        Me.ResumeLayout(False)

    End Sub

End Class
