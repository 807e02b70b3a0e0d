Imports Microsoft.VisualBasic.Compatibility
Imports System.Math

Partial Public Class Calculator
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Calculator))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.multipleregression = New System.Windows.Forms.Button()
        Me.Conversion_Renamed = New System.Windows.Forms.Button()
        Me.regression = New System.Windows.Forms.Button()
        Me.mean = New System.Windows.Forms.Button()
        Me.Interest = New System.Windows.Forms.Button()
        Me.konstant = New System.Windows.Forms.Button()
        Me.ythpower = New System.Windows.Forms.Button()
        Me.trigfunction = New System.Windows.Forms.Button()
        Me.constants_Renamed = New System.Windows.Forms.Button()
        Me.X2function = New System.Windows.Forms.Button()
        Me.squareroot = New System.Windows.Forms.Button()
        Me.inverse = New System.Windows.Forms.Button()
        Me.backspace = New System.Windows.Forms.Button()
        Me.ClearList = New System.Windows.Forms.Button()
        Me.clear = New System.Windows.Forms.Button()
        Me.percent = New System.Windows.Forms.Button()
        Me.CP = New System.Windows.Forms.Button()
        Me.OP = New System.Windows.Forms.Button()
        Me.labelcmd = New System.Windows.Forms.Button()
        Me.exponent = New System.Windows.Forms.Button()
        Me.setmemory = New System.Windows.Forms.Button()
        Me.readmemory = New System.Windows.Forms.Button()
        Me.submemory = New System.Windows.Forms.Button()
        Me.addmemory = New System.Windows.Forms.Button()
        Me.negexp = New System.Windows.Forms.Button()
        Me.plusminus = New System.Windows.Forms.Button()
        Me.plus = New System.Windows.Forms.Button()
        Me.minus = New System.Windows.Forms.Button()
        Me.times = New System.Windows.Forms.Button()
        Me.divide = New System.Windows.Forms.Button()
        Me.equal = New System.Windows.Forms.Button()
        Me.trigback = New System.Windows.Forms.Button()
        Me.conversionreverse = New System.Windows.Forms.Button()
        Me.cnstntreverse = New System.Windows.Forms.Button()
        Me.ConversionAdv = New System.Windows.Forms.Button()
        Me.memdown = New System.Windows.Forms.Button()
        Me.selectMem = New System.Windows.Forms.Button()
        Me.cnstadv = New System.Windows.Forms.Button()
        Me.trigonometry = New System.Windows.Forms.Button()
        Me.chkcurrency = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Savetape = New System.Windows.Forms.Button()
        Me.chkcurdown = New System.Windows.Forms.Button()
        Me.ENTER = New System.Windows.Forms.Button()
        Me.Decimalplaces = New System.Windows.Forms.TextBox()
        Me.Scrolltape = New System.Windows.Forms.VScrollBar()
        Me.Mem = New System.Windows.Forms.ListBox()
        Me.papertape = New System.Windows.Forms.ListBox()
        Me.bttn0 = New System.Windows.Forms.Button()
        Me.decimal_Renamed = New System.Windows.Forms.Button()
        Me.bttn1 = New System.Windows.Forms.Button()
        Me.bttn2 = New System.Windows.Forms.Button()
        Me.bttn3 = New System.Windows.Forms.Button()
        Me.bttn4 = New System.Windows.Forms.Button()
        Me.bttn5 = New System.Windows.Forms.Button()
        Me.bttn6 = New System.Windows.Forms.Button()
        Me.bttn9 = New System.Windows.Forms.Button()
        Me.bttn8 = New System.Windows.Forms.Button()
        Me.bttn7 = New System.Windows.Forms.Button()
        Me.Display = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblMemory = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.file = New System.Windows.Forms.MenuItem()
        Me.loadtape = New System.Windows.Forms.MenuItem()
        Me.Loadload = New System.Windows.Forms.MenuItem()
        Me.SaveMemory = New System.Windows.Forms.MenuItem()
        Me.CallArchive = New System.Windows.Forms.MenuItem()
        Me.Exit2 = New System.Windows.Forms.MenuItem()
        Me.Equations = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.Quadratic2 = New System.Windows.Forms.MenuItem()
        Me.Cubic2 = New System.Windows.Forms.MenuItem()
        Me.Line2 = New System.Windows.Forms.MenuItem()
        Me.Plane2 = New System.Windows.Forms.MenuItem()
        Me.Bessel2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.Meangroup2 = New System.Windows.Forms.MenuItem()
        Me.VarianceGroup2 = New System.Windows.Forms.MenuItem()
        Me.StdDevGroup2 = New System.Windows.Forms.MenuItem()
        Me.RMSgroup2 = New System.Windows.Forms.MenuItem()
        Me.mediangroup2 = New System.Windows.Forms.MenuItem()
        Me.modegroup2 = New System.Windows.Forms.MenuItem()
        Me.NormalCurve = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.FutureValue = New System.Windows.Forms.MenuItem()
        Me.PresentValue2 = New System.Windows.Forms.MenuItem()
        Me.InterestSingleValue2 = New System.Windows.Forms.MenuItem()
        Me.PeriodSingleValue2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MortgagePayment2 = New System.Windows.Forms.MenuItem()
        Me.MaxLoan = New System.Windows.Forms.MenuItem()
        Me.MaxInterest = New System.Windows.Forms.MenuItem()
        Me.MaxPeriods = New System.Windows.Forms.MenuItem()
        Me.Amortize2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.AnnuityFuture2 = New System.Windows.Forms.MenuItem()
        Me.ReqPayment2 = New System.Windows.Forms.MenuItem()
        Me.Intfutvalann2 = New System.Windows.Forms.MenuItem()
        Me.FVperiods2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.Apresvalue2 = New System.Windows.Forms.MenuItem()
        Me.MaxWithdrawal2 = New System.Windows.Forms.MenuItem()
        Me.interestannuities2 = New System.Windows.Forms.MenuItem()
        Me.PVperiods2 = New System.Windows.Forms.MenuItem()
        Me.helphelp = New System.Windows.Forms.MenuItem()
        Me.help = New System.Windows.Forms.MenuItem()
        Me.About = New System.Windows.Forms.MenuItem()
        Me.Advert = New System.Windows.Forms.MenuItem()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ebox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'multipleregression
        '
        Me.multipleregression.BackColor = System.Drawing.SystemColors.Control
        Me.multipleregression.Cursor = System.Windows.Forms.Cursors.Default
        Me.multipleregression.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.multipleregression.ForeColor = System.Drawing.SystemColors.ControlText
        Me.multipleregression.Location = New System.Drawing.Point(360, 240)
        Me.multipleregression.Name = "multipleregression"
        Me.multipleregression.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.multipleregression.Size = New System.Drawing.Size(33, 33)
        Me.multipleregression.TabIndex = 61
        Me.multipleregression.TabStop = False
        Me.multipleregression.Text = "Mreg"
        Me.ToolTip1.SetToolTip(Me.multipleregression, "Multiple Regression.  (F12 key)")
        '
        'Conversion_Renamed
        '
        Me.Conversion_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Conversion_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Conversion_Renamed.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Conversion_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Conversion_Renamed.Location = New System.Drawing.Point(232, 216)
        Me.Conversion_Renamed.Name = "Conversion_Renamed"
        Me.Conversion_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Conversion_Renamed.Size = New System.Drawing.Size(33, 25)
        Me.Conversion_Renamed.TabIndex = 56
        Me.Conversion_Renamed.TabStop = False
        Me.Conversion_Renamed.Text = "log"
        Me.ToolTip1.SetToolTip(Me.Conversion_Renamed, "Conversion Functions ( 'n' key)")
        '
        'regression
        '
        Me.regression.BackColor = System.Drawing.SystemColors.Control
        Me.regression.Cursor = System.Windows.Forms.Cursors.Default
        Me.regression.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.regression.ForeColor = System.Drawing.SystemColors.ControlText
        Me.regression.Location = New System.Drawing.Point(360, 216)
        Me.regression.Name = "regression"
        Me.regression.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.regression.Size = New System.Drawing.Size(33, 25)
        Me.regression.TabIndex = 54
        Me.regression.TabStop = False
        Me.regression.Text = "Lreg"
        Me.ToolTip1.SetToolTip(Me.regression, "Linear Least Squares Regression (F11 key)")
        '
        'mean
        '
        Me.mean.BackColor = System.Drawing.SystemColors.Control
        Me.mean.Cursor = System.Windows.Forms.Cursors.Default
        Me.mean.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mean.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mean.Location = New System.Drawing.Point(328, 216)
        Me.mean.Name = "mean"
        Me.mean.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mean.Size = New System.Drawing.Size(33, 25)
        Me.mean.TabIndex = 53
        Me.mean.TabStop = False
        Me.mean.Text = "stat."
        Me.ToolTip1.SetToolTip(Me.mean, "Mean(),Variance(s2), Standard Deviation(s), Root Mean Square(rms), median (med) " & _
                "and mode (mde)  (F10 key)")
        '
        'Interest
        '
        Me.Interest.BackColor = System.Drawing.SystemColors.Control
        Me.Interest.Cursor = System.Windows.Forms.Cursors.Default
        Me.Interest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Interest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Interest.Location = New System.Drawing.Point(296, 216)
        Me.Interest.Name = "Interest"
        Me.Interest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Interest.Size = New System.Drawing.Size(33, 25)
        Me.Interest.TabIndex = 51
        Me.Interest.TabStop = False
        Me.Interest.Text = "Int."
        Me.ToolTip1.SetToolTip(Me.Interest, "Future Value (Compound Interest)  ( i  key)")
        '
        'konstant
        '
        Me.konstant.BackColor = System.Drawing.SystemColors.Control
        Me.konstant.Cursor = System.Windows.Forms.Cursors.Default
        Me.konstant.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.konstant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.konstant.Location = New System.Drawing.Point(200, 160)
        Me.konstant.Name = "konstant"
        Me.konstant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.konstant.Size = New System.Drawing.Size(33, 25)
        Me.konstant.TabIndex = 50
        Me.konstant.TabStop = False
        Me.konstant.Text = "K -"
        Me.ToolTip1.SetToolTip(Me.konstant, "activate constant (F9 key)")
        '
        'ythpower
        '
        Me.ythpower.BackColor = System.Drawing.SystemColors.Control
        Me.ythpower.Cursor = System.Windows.Forms.Cursors.Default
        Me.ythpower.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ythpower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ythpower.Location = New System.Drawing.Point(360, 192)
        Me.ythpower.Name = "ythpower"
        Me.ythpower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ythpower.Size = New System.Drawing.Size(33, 25)
        Me.ythpower.TabIndex = 49
        Me.ythpower.TabStop = False
        Me.ythpower.Text = "x^y"
        Me.ToolTip1.SetToolTip(Me.ythpower, "raise x to the yth power (F8 or ^ keys)")
        '
        'trigfunction
        '
        Me.trigfunction.BackColor = System.Drawing.SystemColors.Control
        Me.trigfunction.Cursor = System.Windows.Forms.Cursors.Default
        Me.trigfunction.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trigfunction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.trigfunction.Location = New System.Drawing.Point(200, 216)
        Me.trigfunction.Name = "trigfunction"
        Me.trigfunction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.trigfunction.Size = New System.Drawing.Size(33, 25)
        Me.trigfunction.TabIndex = 46
        Me.trigfunction.TabStop = False
        Me.trigfunction.Text = "cos"
        Me.ToolTip1.SetToolTip(Me.trigfunction, "Trigonometric Functions ( 'b' key)")
        '
        'constants_Renamed
        '
        Me.constants_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.constants_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.constants_Renamed.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.constants_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.constants_Renamed.Location = New System.Drawing.Point(264, 216)
        Me.constants_Renamed.Name = "constants_Renamed"
        Me.constants_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.constants_Renamed.Size = New System.Drawing.Size(33, 25)
        Me.constants_Renamed.TabIndex = 44
        Me.constants_Renamed.TabStop = False
        Me.constants_Renamed.Text = "pi"
        Me.ToolTip1.SetToolTip(Me.constants_Renamed, "Constants  (no keyboard key)")
        '
        'X2function
        '
        Me.X2function.BackColor = System.Drawing.SystemColors.Control
        Me.X2function.Cursor = System.Windows.Forms.Cursors.Default
        Me.X2function.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.X2function.ForeColor = System.Drawing.SystemColors.ControlText
        Me.X2function.Location = New System.Drawing.Point(264, 192)
        Me.X2function.Name = "X2function"
        Me.X2function.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.X2function.Size = New System.Drawing.Size(33, 25)
        Me.X2function.TabIndex = 36
        Me.X2function.TabStop = False
        Me.X2function.Text = "X2"
        Me.ToolTip1.SetToolTip(Me.X2function, "X squared  (F5, d keys)")
        '
        'squareroot
        '
        Me.squareroot.BackColor = System.Drawing.SystemColors.Control
        Me.squareroot.Cursor = System.Windows.Forms.Cursors.Default
        Me.squareroot.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.squareroot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.squareroot.Location = New System.Drawing.Point(296, 192)
        Me.squareroot.Name = "squareroot"
        Me.squareroot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.squareroot.Size = New System.Drawing.Size(33, 25)
        Me.squareroot.TabIndex = 35
        Me.squareroot.TabStop = False
        Me.squareroot.Text = "sqrt"
        Me.ToolTip1.SetToolTip(Me.squareroot, "squareroot (F6 or q keys)")
        '
        'inverse
        '
        Me.inverse.BackColor = System.Drawing.SystemColors.Control
        Me.inverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.inverse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.inverse.Location = New System.Drawing.Point(328, 192)
        Me.inverse.Name = "inverse"
        Me.inverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.inverse.Size = New System.Drawing.Size(33, 25)
        Me.inverse.TabIndex = 34
        Me.inverse.TabStop = False
        Me.inverse.Text = "1/X"
        Me.ToolTip1.SetToolTip(Me.inverse, "inverse (F7 or v keys)")
        '
        'backspace
        '
        Me.backspace.BackColor = System.Drawing.SystemColors.Control
        Me.backspace.Cursor = System.Windows.Forms.Cursors.Default
        Me.backspace.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.backspace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.backspace.Location = New System.Drawing.Point(296, 64)
        Me.backspace.Name = "backspace"
        Me.backspace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.backspace.Size = New System.Drawing.Size(33, 25)
        Me.backspace.TabIndex = 32
        Me.backspace.TabStop = False
        Me.backspace.Text = "BS"
        Me.ToolTip1.SetToolTip(Me.backspace, "Backspace  (backspace key.)")
        '
        'ClearList
        '
        Me.ClearList.BackColor = System.Drawing.SystemColors.Control
        Me.ClearList.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearList.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearList.Location = New System.Drawing.Point(264, 64)
        Me.ClearList.Name = "ClearList"
        Me.ClearList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearList.Size = New System.Drawing.Size(33, 25)
        Me.ClearList.TabIndex = 16
        Me.ClearList.TabStop = False
        Me.ClearList.Text = "CT"
        Me.ToolTip1.SetToolTip(Me.ClearList, "Clear Tape - (papertape saved to archive)  ( 'x' key with numbers in display.)")
        '
        'clear
        '
        Me.clear.BackColor = System.Drawing.SystemColors.Control
        Me.clear.Cursor = System.Windows.Forms.Cursors.Default
        Me.clear.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.clear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.clear.Location = New System.Drawing.Point(232, 64)
        Me.clear.Name = "clear"
        Me.clear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.clear.Size = New System.Drawing.Size(33, 25)
        Me.clear.TabIndex = 19
        Me.clear.TabStop = False
        Me.clear.Text = "C"
        Me.ToolTip1.SetToolTip(Me.clear, "Clear calculator  ('c' key.)")
        '
        'percent
        '
        Me.percent.BackColor = System.Drawing.SystemColors.Control
        Me.percent.Cursor = System.Windows.Forms.Cursors.Default
        Me.percent.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.percent.Location = New System.Drawing.Point(360, 160)
        Me.percent.Name = "percent"
        Me.percent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.percent.Size = New System.Drawing.Size(33, 25)
        Me.percent.TabIndex = 45
        Me.percent.TabStop = False
        Me.percent.Text = "%"
        Me.ToolTip1.SetToolTip(Me.percent, "percent ( % key. shift 5)")
        '
        'CP
        '
        Me.CP.BackColor = System.Drawing.SystemColors.Control
        Me.CP.Cursor = System.Windows.Forms.Cursors.Default
        Me.CP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CP.Location = New System.Drawing.Point(360, 136)
        Me.CP.Name = "CP"
        Me.CP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CP.Size = New System.Drawing.Size(33, 25)
        Me.CP.TabIndex = 43
        Me.CP.TabStop = False
        Me.CP.Text = ")"
        Me.ToolTip1.SetToolTip(Me.CP, "close parenthesis ( ']' key.)")
        '
        'OP
        '
        Me.OP.BackColor = System.Drawing.SystemColors.Control
        Me.OP.Cursor = System.Windows.Forms.Cursors.Default
        Me.OP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OP.Location = New System.Drawing.Point(360, 112)
        Me.OP.Name = "OP"
        Me.OP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OP.Size = New System.Drawing.Size(33, 25)
        Me.OP.TabIndex = 42
        Me.OP.TabStop = False
        Me.OP.Text = "("
        Me.ToolTip1.SetToolTip(Me.OP, "open parenthesis ( '[' key)")
        '
        'labelcmd
        '
        Me.labelcmd.BackColor = System.Drawing.SystemColors.Control
        Me.labelcmd.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelcmd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelcmd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelcmd.Location = New System.Drawing.Point(200, 192)
        Me.labelcmd.Name = "labelcmd"
        Me.labelcmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelcmd.Size = New System.Drawing.Size(65, 25)
        Me.labelcmd.TabIndex = 41
        Me.labelcmd.TabStop = False
        Me.labelcmd.Tag = ""
        Me.labelcmd.Text = "Post Label"
        Me.ToolTip1.SetToolTip(Me.labelcmd, "Posts display to papertape (delete key). Used in regression.")
        '
        'exponent
        '
        Me.exponent.BackColor = System.Drawing.SystemColors.Control
        Me.exponent.Cursor = System.Windows.Forms.Cursors.Default
        Me.exponent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exponent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.exponent.Location = New System.Drawing.Point(360, 64)
        Me.exponent.Name = "exponent"
        Me.exponent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.exponent.Size = New System.Drawing.Size(33, 25)
        Me.exponent.TabIndex = 29
        Me.exponent.TabStop = False
        Me.exponent.Text = "exp"
        Me.ToolTip1.SetToolTip(Me.exponent, "exponentiation ('e' key)")
        '
        'setmemory
        '
        Me.setmemory.BackColor = System.Drawing.SystemColors.Control
        Me.setmemory.Cursor = System.Windows.Forms.Cursors.Default
        Me.setmemory.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.setmemory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.setmemory.Location = New System.Drawing.Point(200, 64)
        Me.setmemory.Name = "setmemory"
        Me.setmemory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.setmemory.Size = New System.Drawing.Size(33, 25)
        Me.setmemory.TabIndex = 24
        Me.setmemory.TabStop = False
        Me.setmemory.Text = "mem"
        Me.ToolTip1.SetToolTip(Me.setmemory, "to memory (F1 key.)")
        '
        'readmemory
        '
        Me.readmemory.BackColor = System.Drawing.SystemColors.Control
        Me.readmemory.Cursor = System.Windows.Forms.Cursors.Default
        Me.readmemory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.readmemory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.readmemory.Location = New System.Drawing.Point(200, 88)
        Me.readmemory.Name = "readmemory"
        Me.readmemory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.readmemory.Size = New System.Drawing.Size(33, 25)
        Me.readmemory.TabIndex = 23
        Me.readmemory.TabStop = False
        Me.readmemory.Text = "MR"
        Me.ToolTip1.SetToolTip(Me.readmemory, "read memory (F4 key)")
        '
        'submemory
        '
        Me.submemory.BackColor = System.Drawing.SystemColors.Control
        Me.submemory.Cursor = System.Windows.Forms.Cursors.Default
        Me.submemory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.submemory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.submemory.Location = New System.Drawing.Point(200, 136)
        Me.submemory.Name = "submemory"
        Me.submemory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.submemory.Size = New System.Drawing.Size(33, 25)
        Me.submemory.TabIndex = 22
        Me.submemory.TabStop = False
        Me.submemory.Text = "M-"
        Me.ToolTip1.SetToolTip(Me.submemory, "subtract from memory (F3 key)")
        '
        'addmemory
        '
        Me.addmemory.BackColor = System.Drawing.SystemColors.Control
        Me.addmemory.Cursor = System.Windows.Forms.Cursors.Default
        Me.addmemory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.addmemory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.addmemory.Location = New System.Drawing.Point(200, 112)
        Me.addmemory.Name = "addmemory"
        Me.addmemory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.addmemory.Size = New System.Drawing.Size(33, 25)
        Me.addmemory.TabIndex = 21
        Me.addmemory.TabStop = False
        Me.addmemory.Text = "M+"
        Me.ToolTip1.SetToolTip(Me.addmemory, "add to memory (F2 key)")
        '
        'negexp
        '
        Me.negexp.BackColor = System.Drawing.SystemColors.Control
        Me.negexp.Cursor = System.Windows.Forms.Cursors.Default
        Me.negexp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.negexp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.negexp.Location = New System.Drawing.Point(360, 88)
        Me.negexp.Name = "negexp"
        Me.negexp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.negexp.Size = New System.Drawing.Size(33, 25)
        Me.negexp.TabIndex = 20
        Me.negexp.TabStop = False
        Me.negexp.Text = "-exp"
        Me.ToolTip1.SetToolTip(Me.negexp, "change exp sign (` key)")
        '
        'plusminus
        '
        Me.plusminus.BackColor = System.Drawing.SystemColors.Control
        Me.plusminus.Cursor = System.Windows.Forms.Cursors.Default
        Me.plusminus.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plusminus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.plusminus.Location = New System.Drawing.Point(232, 160)
        Me.plusminus.Name = "plusminus"
        Me.plusminus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.plusminus.Size = New System.Drawing.Size(33, 25)
        Me.plusminus.TabIndex = 15
        Me.plusminus.TabStop = False
        Me.plusminus.Text = "+/-"
        Me.ToolTip1.SetToolTip(Me.plusminus, "change sign (letter s key.)")
        '
        'plus
        '
        Me.plus.BackColor = System.Drawing.SystemColors.Control
        Me.plus.Cursor = System.Windows.Forms.Cursors.Default
        Me.plus.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.plus.Location = New System.Drawing.Point(328, 136)
        Me.plus.Name = "plus"
        Me.plus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.plus.Size = New System.Drawing.Size(33, 25)
        Me.plus.TabIndex = 8
        Me.plus.TabStop = False
        Me.plus.Text = "+"
        Me.ToolTip1.SetToolTip(Me.plus, "add ( + key)")
        '
        'minus
        '
        Me.minus.BackColor = System.Drawing.SystemColors.Control
        Me.minus.Cursor = System.Windows.Forms.Cursors.Default
        Me.minus.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.minus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.minus.Location = New System.Drawing.Point(328, 112)
        Me.minus.Name = "minus"
        Me.minus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.minus.Size = New System.Drawing.Size(33, 25)
        Me.minus.TabIndex = 4
        Me.minus.TabStop = False
        Me.minus.Text = "-"
        Me.ToolTip1.SetToolTip(Me.minus, "subtract ( - key)")
        '
        'times
        '
        Me.times.BackColor = System.Drawing.SystemColors.Control
        Me.times.Cursor = System.Windows.Forms.Cursors.Default
        Me.times.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.times.ForeColor = System.Drawing.SystemColors.ControlText
        Me.times.Location = New System.Drawing.Point(328, 88)
        Me.times.Name = "times"
        Me.times.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.times.Size = New System.Drawing.Size(33, 25)
        Me.times.TabIndex = 3
        Me.times.TabStop = False
        Me.times.Text = "*"
        Me.ToolTip1.SetToolTip(Me.times, "multiply ( * key)")
        '
        'divide
        '
        Me.divide.BackColor = System.Drawing.SystemColors.Control
        Me.divide.Cursor = System.Windows.Forms.Cursors.Default
        Me.divide.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.divide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.divide.Location = New System.Drawing.Point(328, 64)
        Me.divide.Name = "divide"
        Me.divide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.divide.Size = New System.Drawing.Size(33, 25)
        Me.divide.TabIndex = 50
        Me.divide.TabStop = False
        Me.divide.Text = "÷"
        Me.ToolTip1.SetToolTip(Me.divide, "divide ( / key)")
        '
        'equal
        '
        Me.equal.BackColor = System.Drawing.SystemColors.Control
        Me.equal.Cursor = System.Windows.Forms.Cursors.Default
        Me.equal.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.equal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.equal.Location = New System.Drawing.Point(328, 160)
        Me.equal.Name = "equal"
        Me.equal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.equal.Size = New System.Drawing.Size(33, 25)
        Me.equal.TabIndex = 12
        Me.equal.Text = "="
        Me.ToolTip1.SetToolTip(Me.equal, "equals ( = or enter key)")
        '
        'trigback
        '
        Me.trigback.BackColor = System.Drawing.SystemColors.Control
        Me.trigback.Cursor = System.Windows.Forms.Cursors.Default
        Me.trigback.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trigback.ForeColor = System.Drawing.SystemColors.ControlText
        Me.trigback.Location = New System.Drawing.Point(200, 256)
        Me.trigback.Name = "trigback"
        Me.trigback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.trigback.Size = New System.Drawing.Size(33, 17)
        Me.trigback.TabIndex = 60
        Me.trigback.TabStop = False
        Me.trigback.Text = "v"
        Me.ToolTip1.SetToolTip(Me.trigback, "end key")
        '
        'conversionreverse
        '
        Me.conversionreverse.BackColor = System.Drawing.SystemColors.Control
        Me.conversionreverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.conversionreverse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.conversionreverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.conversionreverse.Location = New System.Drawing.Point(232, 256)
        Me.conversionreverse.Name = "conversionreverse"
        Me.conversionreverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.conversionreverse.Size = New System.Drawing.Size(33, 17)
        Me.conversionreverse.TabIndex = 59
        Me.conversionreverse.TabStop = False
        Me.conversionreverse.Text = "v"
        Me.ToolTip1.SetToolTip(Me.conversionreverse, "end key")
        '
        'cnstntreverse
        '
        Me.cnstntreverse.BackColor = System.Drawing.SystemColors.Control
        Me.cnstntreverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cnstntreverse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnstntreverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cnstntreverse.Location = New System.Drawing.Point(264, 256)
        Me.cnstntreverse.Name = "cnstntreverse"
        Me.cnstntreverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cnstntreverse.Size = New System.Drawing.Size(33, 17)
        Me.cnstntreverse.TabIndex = 58
        Me.cnstntreverse.TabStop = False
        Me.cnstntreverse.Text = "v"
        Me.ToolTip1.SetToolTip(Me.cnstntreverse, "end key")
        '
        'ConversionAdv
        '
        Me.ConversionAdv.BackColor = System.Drawing.SystemColors.Control
        Me.ConversionAdv.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConversionAdv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConversionAdv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConversionAdv.Location = New System.Drawing.Point(232, 240)
        Me.ConversionAdv.Name = "ConversionAdv"
        Me.ConversionAdv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConversionAdv.Size = New System.Drawing.Size(33, 17)
        Me.ConversionAdv.TabIndex = 57
        Me.ConversionAdv.TabStop = False
        Me.ConversionAdv.Text = "^"
        Me.ToolTip1.SetToolTip(Me.ConversionAdv, "home key")
        '
        'memdown
        '
        Me.memdown.BackColor = System.Drawing.SystemColors.Control
        Me.memdown.Cursor = System.Windows.Forms.Cursors.Default
        Me.memdown.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.memdown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.memdown.Location = New System.Drawing.Point(368, 312)
        Me.memdown.Name = "memdown"
        Me.memdown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.memdown.Size = New System.Drawing.Size(33, 17)
        Me.memdown.TabIndex = 55
        Me.memdown.TabStop = False
        Me.memdown.Text = "dn"
        Me.ToolTip1.SetToolTip(Me.memdown, "decreases number of memory location (page down key)")
        '
        'selectMem
        '
        Me.selectMem.BackColor = System.Drawing.SystemColors.Control
        Me.selectMem.Cursor = System.Windows.Forms.Cursors.Default
        Me.selectMem.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selectMem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.selectMem.Location = New System.Drawing.Point(368, 296)
        Me.selectMem.Name = "selectMem"
        Me.selectMem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.selectMem.Size = New System.Drawing.Size(33, 16)
        Me.selectMem.TabIndex = 52
        Me.selectMem.TabStop = False
        Me.selectMem.Text = "up"
        Me.ToolTip1.SetToolTip(Me.selectMem, " increases number of memory location (page up key)")
        '
        'cnstadv
        '
        Me.cnstadv.BackColor = System.Drawing.SystemColors.Control
        Me.cnstadv.Cursor = System.Windows.Forms.Cursors.Default
        Me.cnstadv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnstadv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cnstadv.Location = New System.Drawing.Point(264, 240)
        Me.cnstadv.Name = "cnstadv"
        Me.cnstadv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cnstadv.Size = New System.Drawing.Size(33, 17)
        Me.cnstadv.TabIndex = 48
        Me.cnstadv.TabStop = False
        Me.cnstadv.Text = "^"
        Me.ToolTip1.SetToolTip(Me.cnstadv, "home key")
        '
        'trigonometry
        '
        Me.trigonometry.BackColor = System.Drawing.SystemColors.Control
        Me.trigonometry.Cursor = System.Windows.Forms.Cursors.Default
        Me.trigonometry.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trigonometry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.trigonometry.Location = New System.Drawing.Point(200, 240)
        Me.trigonometry.Name = "trigonometry"
        Me.trigonometry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.trigonometry.Size = New System.Drawing.Size(33, 17)
        Me.trigonometry.TabIndex = 47
        Me.trigonometry.TabStop = False
        Me.trigonometry.Text = "^"
        Me.ToolTip1.SetToolTip(Me.trigonometry, "home key")
        '
        'chkcurrency
        '
        Me.chkcurrency.BackColor = System.Drawing.SystemColors.Control
        Me.chkcurrency.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcurrency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcurrency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcurrency.Location = New System.Drawing.Point(200, 312)
        Me.chkcurrency.Name = "chkcurrency"
        Me.chkcurrency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcurrency.Size = New System.Drawing.Size(24, 17)
        Me.chkcurrency.TabIndex = 39
        Me.chkcurrency.TabStop = False
        Me.chkcurrency.Text = "^"
        Me.ToolTip1.SetToolTip(Me.chkcurrency, "Increases number of decimal places on papertape")
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(368, 32)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(33, 25)
        Me.Exit_Renamed.TabIndex = 33
        Me.Exit_Renamed.TabStop = False
        Me.Exit_Renamed.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.Exit_Renamed, "(papertape saved to archive)")
        '
        'Savetape
        '
        Me.Savetape.BackColor = System.Drawing.SystemColors.Control
        Me.Savetape.Cursor = System.Windows.Forms.Cursors.Default
        Me.Savetape.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Savetape.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Savetape.Location = New System.Drawing.Point(296, 240)
        Me.Savetape.Name = "Savetape"
        Me.Savetape.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Savetape.Size = New System.Drawing.Size(65, 33)
        Me.Savetape.TabIndex = 30
        Me.Savetape.TabStop = False
        Me.Savetape.Text = "Save Tape"
        Me.ToolTip1.SetToolTip(Me.Savetape, "Saves displayed papertape (insert key)")
        '
        'chkcurdown
        '
        Me.chkcurdown.Location = New System.Drawing.Point(224, 312)
        Me.chkcurdown.Name = "chkcurdown"
        Me.chkcurdown.Size = New System.Drawing.Size(24, 16)
        Me.chkcurdown.TabIndex = 64
        Me.chkcurdown.TabStop = False
        Me.chkcurdown.Text = "v"
        Me.ToolTip1.SetToolTip(Me.chkcurdown, "Decreases number of decimal places on papertape")
        '
        'ENTER
        '
        Me.ENTER.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ENTER.Location = New System.Drawing.Point(280, 328)
        Me.ENTER.Name = "ENTER"
        Me.ENTER.TabIndex = 65
        Me.ENTER.Text = "ENTER"
        Me.ToolTip1.SetToolTip(Me.ENTER, "(enter key)")
        Me.ENTER.Visible = False
        '
        'Decimalplaces
        '
        Me.Decimalplaces.AcceptsReturn = True
        Me.Decimalplaces.AutoSize = False
        Me.Decimalplaces.BackColor = System.Drawing.SystemColors.Window
        Me.Decimalplaces.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Decimalplaces.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Decimalplaces.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Decimalplaces.Location = New System.Drawing.Point(200, 288)
        Me.Decimalplaces.MaxLength = 0
        Me.Decimalplaces.Name = "Decimalplaces"
        Me.Decimalplaces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Decimalplaces.Size = New System.Drawing.Size(20, 19)
        Me.Decimalplaces.TabIndex = 38
        Me.Decimalplaces.TabStop = False
        Me.Decimalplaces.Text = " 6"
        '
        'Scrolltape
        '
        Me.Scrolltape.Cursor = System.Windows.Forms.Cursors.Default
        Me.Scrolltape.LargeChange = 1
        Me.Scrolltape.Location = New System.Drawing.Point(168, 64)
        Me.Scrolltape.Maximum = 0
        Me.Scrolltape.Name = "Scrolltape"
        Me.Scrolltape.Size = New System.Drawing.Size(17, 281)
        Me.Scrolltape.TabIndex = 31
        '
        'Mem
        '
        Me.Mem.BackColor = System.Drawing.SystemColors.Window
        Me.Mem.Cursor = System.Windows.Forms.Cursors.Default
        Me.Mem.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mem.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Mem.ItemHeight = 14
        Me.Mem.Location = New System.Drawing.Point(260, 304)
        Me.Mem.Name = "Mem"
        Me.Mem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Mem.Size = New System.Drawing.Size(108, 18)
        Me.Mem.TabIndex = 26
        Me.Mem.TabStop = False
        '
        'papertape
        '
        Me.papertape.BackColor = System.Drawing.SystemColors.Window
        Me.papertape.Cursor = System.Windows.Forms.Cursors.Default
        Me.papertape.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.papertape.ForeColor = System.Drawing.SystemColors.WindowText
        Me.papertape.ItemHeight = 14
        Me.papertape.Location = New System.Drawing.Point(8, 8)
        Me.papertape.Name = "papertape"
        Me.papertape.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.papertape.Size = New System.Drawing.Size(147, 340)
        Me.papertape.TabIndex = 25
        Me.papertape.TabStop = False
        '
        'bttn0
        '
        Me.bttn0.BackColor = System.Drawing.SystemColors.Control
        Me.bttn0.Cursor = System.Windows.Forms.Cursors.Default
        Me.bttn0.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttn0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bttn0.Location = New System.Drawing.Point(264, 160)
        Me.bttn0.Name = "bttn0"
        Me.bttn0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bttn0.Size = New System.Drawing.Size(33, 25)
        Me.bttn0.TabIndex = 14
        Me.bttn0.TabStop = False
        Me.bttn0.Text = "0"
        '
        'decimal_Renamed
        '
        Me.decimal_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.decimal_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.decimal_Renamed.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.decimal_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.decimal_Renamed.Location = New System.Drawing.Point(296, 160)
        Me.decimal_Renamed.Name = "decimal_Renamed"
        Me.decimal_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.decimal_Renamed.Size = New System.Drawing.Size(33, 25)
        Me.decimal_Renamed.TabIndex = 13
        Me.decimal_Renamed.TabStop = False
        Me.decimal_Renamed.Text = "."
        '
        'bttn1
        '
        Me.bttn1.BackColor = System.Drawing.SystemColors.Control
        Me.bttn1.Cursor = System.Windows.Forms.Cursors.Default
        Me.bttn1.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttn1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bttn1.Location = New System.Drawing.Point(232, 136)
        Me.bttn1.Name = "bttn1"
        Me.bttn1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bttn1.Size = New System.Drawing.Size(33, 25)
        Me.bttn1.TabIndex = 11
        Me.bttn1.TabStop = False
        Me.bttn1.Text = "1"
        '
        'bttn2
        '
        Me.bttn2.BackColor = System.Drawing.SystemColors.Control
        Me.bttn2.Cursor = System.Windows.Forms.Cursors.Default
        Me.bttn2.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttn2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bttn2.Location = New System.Drawing.Point(264, 136)
        Me.bttn2.Name = "bttn2"
        Me.bttn2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bttn2.Size = New System.Drawing.Size(33, 25)
        Me.bttn2.TabIndex = 10
        Me.bttn2.TabStop = False
        Me.bttn2.Text = "2"
        '
        'bttn3
        '
        Me.bttn3.BackColor = System.Drawing.SystemColors.Control
        Me.bttn3.Cursor = System.Windows.Forms.Cursors.Default
        Me.bttn3.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttn3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bttn3.Location = New System.Drawing.Point(296, 136)
        Me.bttn3.Name = "bttn3"
        Me.bttn3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bttn3.Size = New System.Drawing.Size(33, 25)
        Me.bttn3.TabIndex = 9
        Me.bttn3.TabStop = False
        Me.bttn3.Text = "3"
        '
        'bttn4
        '
        Me.bttn4.BackColor = System.Drawing.SystemColors.Control
        Me.bttn4.Cursor = System.Windows.Forms.Cursors.Default
        Me.bttn4.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttn4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bttn4.Location = New System.Drawing.Point(232, 112)
        Me.bttn4.Name = "bttn4"
        Me.bttn4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bttn4.Size = New System.Drawing.Size(33, 25)
        Me.bttn4.TabIndex = 7
        Me.bttn4.TabStop = False
        Me.bttn4.Text = "4"
        '
        'bttn5
        '
        Me.bttn5.BackColor = System.Drawing.SystemColors.Control
        Me.bttn5.Cursor = System.Windows.Forms.Cursors.Default
        Me.bttn5.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttn5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bttn5.Location = New System.Drawing.Point(264, 112)
        Me.bttn5.Name = "bttn5"
        Me.bttn5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bttn5.Size = New System.Drawing.Size(33, 25)
        Me.bttn5.TabIndex = 5
        Me.bttn5.TabStop = False
        Me.bttn5.Text = "5"
        '
        'bttn6
        '
        Me.bttn6.BackColor = System.Drawing.SystemColors.Control
        Me.bttn6.Cursor = System.Windows.Forms.Cursors.Default
        Me.bttn6.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttn6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bttn6.Location = New System.Drawing.Point(296, 112)
        Me.bttn6.Name = "bttn6"
        Me.bttn6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bttn6.Size = New System.Drawing.Size(33, 25)
        Me.bttn6.TabIndex = 6
        Me.bttn6.TabStop = False
        Me.bttn6.Text = "6"
        '
        'bttn9
        '
        Me.bttn9.BackColor = System.Drawing.SystemColors.Control
        Me.bttn9.Cursor = System.Windows.Forms.Cursors.Default
        Me.bttn9.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttn9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bttn9.Location = New System.Drawing.Point(296, 88)
        Me.bttn9.Name = "bttn9"
        Me.bttn9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bttn9.Size = New System.Drawing.Size(33, 25)
        Me.bttn9.TabIndex = 2
        Me.bttn9.TabStop = False
        Me.bttn9.Text = "9"
        '
        'bttn8
        '
        Me.bttn8.BackColor = System.Drawing.SystemColors.Control
        Me.bttn8.Cursor = System.Windows.Forms.Cursors.Default
        Me.bttn8.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttn8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bttn8.Location = New System.Drawing.Point(264, 88)
        Me.bttn8.Name = "bttn8"
        Me.bttn8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bttn8.Size = New System.Drawing.Size(33, 25)
        Me.bttn8.TabIndex = 1
        Me.bttn8.TabStop = False
        Me.bttn8.Text = "8"
        '
        'bttn7
        '
        Me.bttn7.BackColor = System.Drawing.SystemColors.Control
        Me.bttn7.Cursor = System.Windows.Forms.Cursors.Default
        Me.bttn7.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttn7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bttn7.Location = New System.Drawing.Point(232, 88)
        Me.bttn7.Name = "bttn7"
        Me.bttn7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bttn7.Size = New System.Drawing.Size(33, 25)
        Me.bttn7.TabIndex = 18
        Me.bttn7.TabStop = False
        Me.bttn7.Text = "7"
        '
        'Display
        '
        Me.Display.AcceptsReturn = True
        Me.Display.AutoSize = False
        Me.Display.BackColor = System.Drawing.SystemColors.Window
        Me.Display.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Display.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Display.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Display.Location = New System.Drawing.Point(160, 8)
        Me.Display.MaxLength = 0
        Me.Display.Name = "Display"
        Me.Display.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Display.Size = New System.Drawing.Size(203, 41)
        Me.Display.TabIndex = 0
        Me.Display.TabStop = False
        Me.Display.Text = ""
        Me.Display.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(104, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(81, 33)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Label3"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(220, 285)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(44, 25)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Decimal Places"
        '
        'lblMemory
        '
        Me.lblMemory.BackColor = System.Drawing.SystemColors.Control
        Me.lblMemory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMemory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMemory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMemory.Location = New System.Drawing.Point(288, 288)
        Me.lblMemory.Name = "lblMemory"
        Me.lblMemory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMemory.Size = New System.Drawing.Size(60, 17)
        Me.lblMemory.TabIndex = 28
        Me.lblMemory.Text = "Memory - 0"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(112, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 33)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Label1"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.file, Me.Equations, Me.helphelp, Me.Advert})
        '
        'file
        '
        Me.file.Index = 0
        Me.file.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.loadtape, Me.Loadload, Me.SaveMemory, Me.CallArchive, Me.Exit2})
        Me.file.Text = "File"
        '
        'loadtape
        '
        Me.loadtape.Index = 0
        Me.loadtape.Text = "Reload Last Saved Tape"
        '
        'Loadload
        '
        Me.Loadload.Index = 1
        Me.Loadload.Text = "Load memory"
        '
        'SaveMemory
        '
        Me.SaveMemory.Index = 2
        Me.SaveMemory.Text = "Save Memory"
        '
        'CallArchive
        '
        Me.CallArchive.Index = 3
        Me.CallArchive.Text = "Call Archive"
        '
        'Exit2
        '
        Me.Exit2.Index = 4
        Me.Exit2.Text = "Exit and Save Memory"
        '
        'Equations
        '
        Me.Equations.Index = 1
        Me.Equations.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem2, Me.MenuItem8, Me.MenuItem3, Me.MenuItem1})
        Me.Equations.Text = "Equations"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Quadratic2, Me.Cubic2, Me.Line2, Me.Plane2, Me.Bessel2})
        Me.MenuItem5.Text = "Mathematics"
        '
        'Quadratic2
        '
        Me.Quadratic2.Index = 0
        Me.Quadratic2.Text = "Quadratic Equation"
        '
        'Cubic2
        '
        Me.Cubic2.Index = 1
        Me.Cubic2.Text = "Cubic Equation"
        '
        'Line2
        '
        Me.Line2.Index = 2
        Me.Line2.Text = "Line"
        '
        'Plane2
        '
        Me.Plane2.Index = 3
        Me.Plane2.Text = "Plane"
        '
        'Bessel2
        '
        Me.Bessel2.Index = 4
        Me.Bessel2.Text = "Bessel Function"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem10, Me.NormalCurve})
        Me.MenuItem2.Text = "Statistics"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 0
        Me.MenuItem10.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Meangroup2, Me.VarianceGroup2, Me.StdDevGroup2, Me.RMSgroup2, Me.mediangroup2, Me.modegroup2})
        Me.MenuItem10.Text = "GROUPED DATA"
        '
        'Meangroup2
        '
        Me.Meangroup2.Index = 0
        Me.Meangroup2.Text = "Mean"
        '
        'VarianceGroup2
        '
        Me.VarianceGroup2.Index = 1
        Me.VarianceGroup2.Text = "Variance"
        '
        'StdDevGroup2
        '
        Me.StdDevGroup2.Index = 2
        Me.StdDevGroup2.Text = "Standard Deviation"
        '
        'RMSgroup2
        '
        Me.RMSgroup2.Index = 3
        Me.RMSgroup2.Text = "Root Mean Square"
        '
        'mediangroup2
        '
        Me.mediangroup2.Index = 4
        Me.mediangroup2.Text = "Median"
        '
        'modegroup2
        '
        Me.modegroup2.Index = 5
        Me.modegroup2.Text = "Mode"
        '
        'NormalCurve
        '
        Me.NormalCurve.Index = 1
        Me.NormalCurve.Text = "Normal Curve"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 2
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FutureValue, Me.PresentValue2, Me.InterestSingleValue2, Me.PeriodSingleValue2})
        Me.MenuItem8.Text = "Compound Interest (single value)"
        '
        'FutureValue
        '
        Me.FutureValue.Index = 0
        Me.FutureValue.Text = "Future Value"
        '
        'PresentValue2
        '
        Me.PresentValue2.Index = 1
        Me.PresentValue2.Text = "Present Value"
        '
        'InterestSingleValue2
        '
        Me.InterestSingleValue2.Index = 2
        Me.InterestSingleValue2.Text = "Interest Rate"
        '
        'PeriodSingleValue2
        '
        Me.PeriodSingleValue2.Index = 3
        Me.PeriodSingleValue2.Text = "Time periods"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MortgagePayment2, Me.MaxLoan, Me.MaxInterest, Me.MaxPeriods, Me.Amortize2})
        Me.MenuItem3.Text = "Loans"
        '
        'MortgagePayment2
        '
        Me.MortgagePayment2.Index = 0
        Me.MortgagePayment2.Text = "Payment given loan/interest/years"
        '
        'MaxLoan
        '
        Me.MaxLoan.Index = 1
        Me.MaxLoan.Text = "Loan given payment/interest/years"
        '
        'MaxInterest
        '
        Me.MaxInterest.Index = 2
        Me.MaxInterest.Text = "Interest given payment/loan/years"
        '
        'MaxPeriods
        '
        Me.MaxPeriods.Index = 3
        Me.MaxPeriods.Text = "Years given payment/loan/interest"
        '
        'Amortize2
        '
        Me.Amortize2.Index = 4
        Me.Amortize2.Text = "Amortization Schedule"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 4
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem6, Me.MenuItem7})
        Me.MenuItem1.Text = "Annuities (Ordinary or arrears)"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 0
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AnnuityFuture2, Me.ReqPayment2, Me.Intfutvalann2, Me.FVperiods2})
        Me.MenuItem6.Text = "FUTURE"
        '
        'AnnuityFuture2
        '
        Me.AnnuityFuture2.Index = 0
        Me.AnnuityFuture2.Text = "Future Value"
        '
        'ReqPayment2
        '
        Me.ReqPayment2.Index = 1
        Me.ReqPayment2.Text = "Required Deposit"
        '
        'Intfutvalann2
        '
        Me.Intfutvalann2.Index = 2
        Me.Intfutvalann2.Text = "Interest Rate"
        '
        'FVperiods2
        '
        Me.FVperiods2.Index = 3
        Me.FVperiods2.Text = "Periods"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Apresvalue2, Me.MaxWithdrawal2, Me.interestannuities2, Me.PVperiods2})
        Me.MenuItem7.Text = "PRESENT"
        '
        'Apresvalue2
        '
        Me.Apresvalue2.Index = 0
        Me.Apresvalue2.Text = "Present Value"
        '
        'MaxWithdrawal2
        '
        Me.MaxWithdrawal2.Index = 1
        Me.MaxWithdrawal2.Text = "Max. Withdrawal"
        '
        'interestannuities2
        '
        Me.interestannuities2.Index = 2
        Me.interestannuities2.Text = "Interest Rate"
        '
        'PVperiods2
        '
        Me.PVperiods2.Index = 3
        Me.PVperiods2.Text = "Periods"
        '
        'helphelp
        '
        Me.helphelp.Index = 2
        Me.helphelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.help, Me.About})
        Me.helphelp.Text = "Help"
        '
        'help
        '
        Me.help.Index = 0
        Me.help.Text = "Help file"
        '
        'About
        '
        Me.About.Index = 1
        Me.About.Text = "About"
        '
        'Advert
        '
        Me.Advert.Index = 3
        Me.Advert.Text = "Ad"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(200, 328)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "    Real"
        '
        'ebox
        '
        Me.ebox.Location = New System.Drawing.Point(368, 8)
        Me.ebox.Name = "ebox"
        Me.ebox.Size = New System.Drawing.Size(32, 20)
        Me.ebox.TabIndex = 63
        Me.ebox.Text = ""
        Me.ebox.Visible = False
        '
        'Calculator
        '
        Me.AcceptButton = Me.equal
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.clear
        Me.ClientSize = New System.Drawing.Size(409, 378)
        Me.Controls.Add(Me.ENTER)
        Me.Controls.Add(Me.chkcurdown)
        Me.Controls.Add(Me.ebox)
        Me.Controls.Add(Me.Decimalplaces)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.multipleregression)
        Me.Controls.Add(Me.trigback)
        Me.Controls.Add(Me.conversionreverse)
        Me.Controls.Add(Me.cnstntreverse)
        Me.Controls.Add(Me.ConversionAdv)
        Me.Controls.Add(Me.Conversion_Renamed)
        Me.Controls.Add(Me.memdown)
        Me.Controls.Add(Me.regression)
        Me.Controls.Add(Me.mean)
        Me.Controls.Add(Me.selectMem)
        Me.Controls.Add(Me.Interest)
        Me.Controls.Add(Me.konstant)
        Me.Controls.Add(Me.ythpower)
        Me.Controls.Add(Me.cnstadv)
        Me.Controls.Add(Me.trigonometry)
        Me.Controls.Add(Me.trigfunction)
        Me.Controls.Add(Me.percent)
        Me.Controls.Add(Me.constants_Renamed)
        Me.Controls.Add(Me.CP)
        Me.Controls.Add(Me.OP)
        Me.Controls.Add(Me.labelcmd)
        Me.Controls.Add(Me.chkcurrency)
        Me.Controls.Add(Me.X2function)
        Me.Controls.Add(Me.squareroot)
        Me.Controls.Add(Me.inverse)
        Me.Controls.Add(Me.Exit_Renamed)
        Me.Controls.Add(Me.backspace)
        Me.Controls.Add(Me.Scrolltape)
        Me.Controls.Add(Me.Savetape)
        Me.Controls.Add(Me.exponent)
        Me.Controls.Add(Me.Mem)
        Me.Controls.Add(Me.papertape)
        Me.Controls.Add(Me.setmemory)
        Me.Controls.Add(Me.readmemory)
        Me.Controls.Add(Me.submemory)
        Me.Controls.Add(Me.addmemory)
        Me.Controls.Add(Me.negexp)
        Me.Controls.Add(Me.ClearList)
        Me.Controls.Add(Me.plusminus)
        Me.Controls.Add(Me.bttn0)
        Me.Controls.Add(Me.decimal_Renamed)
        Me.Controls.Add(Me.equal)
        Me.Controls.Add(Me.bttn1)
        Me.Controls.Add(Me.bttn2)
        Me.Controls.Add(Me.bttn3)
        Me.Controls.Add(Me.plus)
        Me.Controls.Add(Me.bttn4)
        Me.Controls.Add(Me.bttn5)
        Me.Controls.Add(Me.bttn6)
        Me.Controls.Add(Me.minus)
        Me.Controls.Add(Me.times)
        Me.Controls.Add(Me.bttn9)
        Me.Controls.Add(Me.bttn8)
        Me.Controls.Add(Me.bttn7)
        Me.Controls.Add(Me.divide)
        Me.Controls.Add(Me.clear)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblMemory)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(168, 110)
        Me.MaximumSize = New System.Drawing.Size(417, 412)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(417, 412)
        Me.Name = "Calculator"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PAPERTAPE CALCULATOR 1.1"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
