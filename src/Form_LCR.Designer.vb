<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_LCR
    Inherits System.Windows.Forms.Form

    'Form OVERRIDES dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_LCR))
        Me.Gbx_AC_set = New System.Windows.Forms.GroupBox()
        Me.Tbx_LCR_SYNC = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_SYNC = New System.Windows.Forms.Label()
        Me.Tbx_LCR_DCBIAS = New System.Windows.Forms.TextBox()
        Me.Tbx_LCR_DELAY = New System.Windows.Forms.TextBox()
        Me.Tbx_LCR_AVG = New System.Windows.Forms.TextBox()
        Me.Tbx_LCR_TRIG = New System.Windows.Forms.TextBox()
        Me.Tbx_LCR_SPEED = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_DCBIAS = New System.Windows.Forms.Label()
        Me.Tbx_LCR_LOWZ = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_DELAY = New System.Windows.Forms.Label()
        Me.Tbx_LCR_RANGE = New System.Windows.Forms.TextBox()
        Me.Tbx_LCR_LIMIT = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_RANGE = New System.Windows.Forms.Label()
        Me.Tbx_LCR_FREQ = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_AVG = New System.Windows.Forms.Label()
        Me.Tbx_LCR_LEVEL = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_LEVEL = New System.Windows.Forms.Label()
        Me.Lbl_LCR_FREQ = New System.Windows.Forms.Label()
        Me.Lbl_LCR_TRIG = New System.Windows.Forms.Label()
        Me.Lbl_LCR_LIMIT = New System.Windows.Forms.Label()
        Me.Lbl_LCR_LOWZ = New System.Windows.Forms.Label()
        Me.Lbl_LCR_SPEED = New System.Windows.Forms.Label()
        Me.Btn_LCR_para1 = New System.Windows.Forms.Button()
        Me.Btn_LCR_para2 = New System.Windows.Forms.Button()
        Me.Btn_LCR_para4 = New System.Windows.Forms.Button()
        Me.Btn_LCR_para3 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitLCRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeasureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SweepMeasurementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntervalMeasurementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AcquirePressingEnterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StartTestMeasurementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendArbitraryCommandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn_LCR_mode = New System.Windows.Forms.Button()
        Me.Btn_LCR_set = New System.Windows.Forms.Button()
        Me.Tbx_LCR_para1 = New System.Windows.Forms.TextBox()
        Me.Tbx_LCR_para2 = New System.Windows.Forms.TextBox()
        Me.Tbx_LCR_para3 = New System.Windows.Forms.TextBox()
        Me.Tbx_LCR_para4 = New System.Windows.Forms.TextBox()
        Me.Tmr_meas = New System.Windows.Forms.Timer(Me.components)
        Me.Gbx_DC_set = New System.Windows.Forms.GroupBox()
        Me.Tbx_LCR_DC_TEMP = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_DC_TEMP = New System.Windows.Forms.Label()
        Me.Tbx_LCR_DC_LINE = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_DC_LINE = New System.Windows.Forms.Label()
        Me.Tbx_LCR_DC_ADJDLY = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_DC_ADJDLY = New System.Windows.Forms.Label()
        Me.Tbx_LCR_DC_DCDLY = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_DC_DCDLY = New System.Windows.Forms.Label()
        Me.Tbx_LCR_DC_DELAY = New System.Windows.Forms.TextBox()
        Me.Tbx_LCR_DC_DCADJ = New System.Windows.Forms.TextBox()
        Me.Tbx_LCR_DC_AVG = New System.Windows.Forms.TextBox()
        Me.Tbx_LCR_DC_SPEED = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_DC_DELAY = New System.Windows.Forms.Label()
        Me.Tbx_LCR_DC_LOWZ = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_DC_DCADJ = New System.Windows.Forms.Label()
        Me.Tbx_LCR_DC_RANGE = New System.Windows.Forms.TextBox()
        Me.Tbx_LCR_DC_LIMIT = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_DC_RANGE = New System.Windows.Forms.Label()
        Me.Lbl_LCR_DC_AVG = New System.Windows.Forms.Label()
        Me.Tbx_LCR_DC_LEVEL = New System.Windows.Forms.TextBox()
        Me.Lbl_LCR_DC_LEVEL = New System.Windows.Forms.Label()
        Me.Lbl_LCR_DC_LIMIT = New System.Windows.Forms.Label()
        Me.Lbl_LCR_DC_LOWZ = New System.Windows.Forms.Label()
        Me.Lbl_LCR_DC_SPEED = New System.Windows.Forms.Label()
        Me.Btn_LCR_trig = New System.Windows.Forms.Button()
        Me.Btn_TRANS_trig = New System.Windows.Forms.Button()
        Me.PictBox_Model = New System.Windows.Forms.PictureBox()
        Me.Gbx_AC_set.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Gbx_DC_set.SuspendLayout()
        CType(Me.PictBox_Model, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Gbx_AC_set
        '
        Me.Gbx_AC_set.Controls.Add(Me.Tbx_LCR_SYNC)
        Me.Gbx_AC_set.Controls.Add(Me.Lbl_LCR_SYNC)
        Me.Gbx_AC_set.Controls.Add(Me.Tbx_LCR_DCBIAS)
        Me.Gbx_AC_set.Controls.Add(Me.Tbx_LCR_DELAY)
        Me.Gbx_AC_set.Controls.Add(Me.Tbx_LCR_AVG)
        Me.Gbx_AC_set.Controls.Add(Me.Tbx_LCR_TRIG)
        Me.Gbx_AC_set.Controls.Add(Me.Tbx_LCR_SPEED)
        Me.Gbx_AC_set.Controls.Add(Me.Lbl_LCR_DCBIAS)
        Me.Gbx_AC_set.Controls.Add(Me.Tbx_LCR_LOWZ)
        Me.Gbx_AC_set.Controls.Add(Me.Lbl_LCR_DELAY)
        Me.Gbx_AC_set.Controls.Add(Me.Tbx_LCR_RANGE)
        Me.Gbx_AC_set.Controls.Add(Me.Tbx_LCR_LIMIT)
        Me.Gbx_AC_set.Controls.Add(Me.Lbl_LCR_RANGE)
        Me.Gbx_AC_set.Controls.Add(Me.Tbx_LCR_FREQ)
        Me.Gbx_AC_set.Controls.Add(Me.Lbl_LCR_AVG)
        Me.Gbx_AC_set.Controls.Add(Me.Tbx_LCR_LEVEL)
        Me.Gbx_AC_set.Controls.Add(Me.Lbl_LCR_LEVEL)
        Me.Gbx_AC_set.Controls.Add(Me.Lbl_LCR_FREQ)
        Me.Gbx_AC_set.Controls.Add(Me.Lbl_LCR_TRIG)
        Me.Gbx_AC_set.Controls.Add(Me.Lbl_LCR_LIMIT)
        Me.Gbx_AC_set.Controls.Add(Me.Lbl_LCR_LOWZ)
        Me.Gbx_AC_set.Controls.Add(Me.Lbl_LCR_SPEED)
        resources.ApplyResources(Me.Gbx_AC_set, "Gbx_AC_set")
        Me.Gbx_AC_set.Name = "Gbx_AC_set"
        Me.Gbx_AC_set.TabStop = False
        '
        'Tbx_LCR_SYNC
        '
        resources.ApplyResources(Me.Tbx_LCR_SYNC, "Tbx_LCR_SYNC")
        Me.Tbx_LCR_SYNC.Name = "Tbx_LCR_SYNC"
        Me.Tbx_LCR_SYNC.ReadOnly = True
        '
        'Lbl_LCR_SYNC
        '
        resources.ApplyResources(Me.Lbl_LCR_SYNC, "Lbl_LCR_SYNC")
        Me.Lbl_LCR_SYNC.Name = "Lbl_LCR_SYNC"
        '
        'Tbx_LCR_DCBIAS
        '
        resources.ApplyResources(Me.Tbx_LCR_DCBIAS, "Tbx_LCR_DCBIAS")
        Me.Tbx_LCR_DCBIAS.Name = "Tbx_LCR_DCBIAS"
        Me.Tbx_LCR_DCBIAS.ReadOnly = True
        '
        'Tbx_LCR_DELAY
        '
        resources.ApplyResources(Me.Tbx_LCR_DELAY, "Tbx_LCR_DELAY")
        Me.Tbx_LCR_DELAY.Name = "Tbx_LCR_DELAY"
        Me.Tbx_LCR_DELAY.ReadOnly = True
        '
        'Tbx_LCR_AVG
        '
        resources.ApplyResources(Me.Tbx_LCR_AVG, "Tbx_LCR_AVG")
        Me.Tbx_LCR_AVG.Name = "Tbx_LCR_AVG"
        Me.Tbx_LCR_AVG.ReadOnly = True
        '
        'Tbx_LCR_TRIG
        '
        resources.ApplyResources(Me.Tbx_LCR_TRIG, "Tbx_LCR_TRIG")
        Me.Tbx_LCR_TRIG.Name = "Tbx_LCR_TRIG"
        Me.Tbx_LCR_TRIG.ReadOnly = True
        '
        'Tbx_LCR_SPEED
        '
        resources.ApplyResources(Me.Tbx_LCR_SPEED, "Tbx_LCR_SPEED")
        Me.Tbx_LCR_SPEED.Name = "Tbx_LCR_SPEED"
        Me.Tbx_LCR_SPEED.ReadOnly = True
        '
        'Lbl_LCR_DCBIAS
        '
        resources.ApplyResources(Me.Lbl_LCR_DCBIAS, "Lbl_LCR_DCBIAS")
        Me.Lbl_LCR_DCBIAS.Name = "Lbl_LCR_DCBIAS"
        '
        'Tbx_LCR_LOWZ
        '
        resources.ApplyResources(Me.Tbx_LCR_LOWZ, "Tbx_LCR_LOWZ")
        Me.Tbx_LCR_LOWZ.Name = "Tbx_LCR_LOWZ"
        Me.Tbx_LCR_LOWZ.ReadOnly = True
        '
        'Lbl_LCR_DELAY
        '
        resources.ApplyResources(Me.Lbl_LCR_DELAY, "Lbl_LCR_DELAY")
        Me.Lbl_LCR_DELAY.Name = "Lbl_LCR_DELAY"
        '
        'Tbx_LCR_RANGE
        '
        resources.ApplyResources(Me.Tbx_LCR_RANGE, "Tbx_LCR_RANGE")
        Me.Tbx_LCR_RANGE.Name = "Tbx_LCR_RANGE"
        Me.Tbx_LCR_RANGE.ReadOnly = True
        '
        'Tbx_LCR_LIMIT
        '
        resources.ApplyResources(Me.Tbx_LCR_LIMIT, "Tbx_LCR_LIMIT")
        Me.Tbx_LCR_LIMIT.Name = "Tbx_LCR_LIMIT"
        Me.Tbx_LCR_LIMIT.ReadOnly = True
        '
        'Lbl_LCR_RANGE
        '
        resources.ApplyResources(Me.Lbl_LCR_RANGE, "Lbl_LCR_RANGE")
        Me.Lbl_LCR_RANGE.Name = "Lbl_LCR_RANGE"
        '
        'Tbx_LCR_FREQ
        '
        resources.ApplyResources(Me.Tbx_LCR_FREQ, "Tbx_LCR_FREQ")
        Me.Tbx_LCR_FREQ.Name = "Tbx_LCR_FREQ"
        Me.Tbx_LCR_FREQ.ReadOnly = True
        '
        'Lbl_LCR_AVG
        '
        resources.ApplyResources(Me.Lbl_LCR_AVG, "Lbl_LCR_AVG")
        Me.Lbl_LCR_AVG.Name = "Lbl_LCR_AVG"
        '
        'Tbx_LCR_LEVEL
        '
        resources.ApplyResources(Me.Tbx_LCR_LEVEL, "Tbx_LCR_LEVEL")
        Me.Tbx_LCR_LEVEL.Name = "Tbx_LCR_LEVEL"
        Me.Tbx_LCR_LEVEL.ReadOnly = True
        '
        'Lbl_LCR_LEVEL
        '
        resources.ApplyResources(Me.Lbl_LCR_LEVEL, "Lbl_LCR_LEVEL")
        Me.Lbl_LCR_LEVEL.Name = "Lbl_LCR_LEVEL"
        '
        'Lbl_LCR_FREQ
        '
        resources.ApplyResources(Me.Lbl_LCR_FREQ, "Lbl_LCR_FREQ")
        Me.Lbl_LCR_FREQ.Name = "Lbl_LCR_FREQ"
        '
        'Lbl_LCR_TRIG
        '
        resources.ApplyResources(Me.Lbl_LCR_TRIG, "Lbl_LCR_TRIG")
        Me.Lbl_LCR_TRIG.Name = "Lbl_LCR_TRIG"
        '
        'Lbl_LCR_LIMIT
        '
        resources.ApplyResources(Me.Lbl_LCR_LIMIT, "Lbl_LCR_LIMIT")
        Me.Lbl_LCR_LIMIT.Name = "Lbl_LCR_LIMIT"
        '
        'Lbl_LCR_LOWZ
        '
        resources.ApplyResources(Me.Lbl_LCR_LOWZ, "Lbl_LCR_LOWZ")
        Me.Lbl_LCR_LOWZ.Name = "Lbl_LCR_LOWZ"
        '
        'Lbl_LCR_SPEED
        '
        resources.ApplyResources(Me.Lbl_LCR_SPEED, "Lbl_LCR_SPEED")
        Me.Lbl_LCR_SPEED.Name = "Lbl_LCR_SPEED"
        '
        'Btn_LCR_para1
        '
        resources.ApplyResources(Me.Btn_LCR_para1, "Btn_LCR_para1")
        Me.Btn_LCR_para1.Name = "Btn_LCR_para1"
        Me.Btn_LCR_para1.UseVisualStyleBackColor = True
        '
        'Btn_LCR_para2
        '
        resources.ApplyResources(Me.Btn_LCR_para2, "Btn_LCR_para2")
        Me.Btn_LCR_para2.Name = "Btn_LCR_para2"
        Me.Btn_LCR_para2.UseVisualStyleBackColor = True
        '
        'Btn_LCR_para4
        '
        resources.ApplyResources(Me.Btn_LCR_para4, "Btn_LCR_para4")
        Me.Btn_LCR_para4.Name = "Btn_LCR_para4"
        Me.Btn_LCR_para4.UseVisualStyleBackColor = True
        '
        'Btn_LCR_para3
        '
        resources.ApplyResources(Me.Btn_LCR_para3, "Btn_LCR_para3")
        Me.Btn_LCR_para3.Name = "Btn_LCR_para3"
        Me.Btn_LCR_para3.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.MeasureToolStripMenuItem, Me.CommandToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitLCRToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'ExitLCRToolStripMenuItem
        '
        Me.ExitLCRToolStripMenuItem.Name = "ExitLCRToolStripMenuItem"
        resources.ApplyResources(Me.ExitLCRToolStripMenuItem, "ExitLCRToolStripMenuItem")
        '
        'MeasureToolStripMenuItem
        '
        Me.MeasureToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SweepMeasurementToolStripMenuItem, Me.IntervalMeasurementToolStripMenuItem, Me.AcquirePressingEnterToolStripMenuItem, Me.ToolStripSeparator1, Me.StartTestMeasurementToolStripMenuItem})
        Me.MeasureToolStripMenuItem.Name = "MeasureToolStripMenuItem"
        resources.ApplyResources(Me.MeasureToolStripMenuItem, "MeasureToolStripMenuItem")
        '
        'SweepMeasurementToolStripMenuItem
        '
        Me.SweepMeasurementToolStripMenuItem.Name = "SweepMeasurementToolStripMenuItem"
        resources.ApplyResources(Me.SweepMeasurementToolStripMenuItem, "SweepMeasurementToolStripMenuItem")
        '
        'IntervalMeasurementToolStripMenuItem
        '
        Me.IntervalMeasurementToolStripMenuItem.Name = "IntervalMeasurementToolStripMenuItem"
        resources.ApplyResources(Me.IntervalMeasurementToolStripMenuItem, "IntervalMeasurementToolStripMenuItem")
        '
        'AcquirePressingEnterToolStripMenuItem
        '
        Me.AcquirePressingEnterToolStripMenuItem.Name = "AcquirePressingEnterToolStripMenuItem"
        resources.ApplyResources(Me.AcquirePressingEnterToolStripMenuItem, "AcquirePressingEnterToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'StartTestMeasurementToolStripMenuItem
        '
        Me.StartTestMeasurementToolStripMenuItem.Name = "StartTestMeasurementToolStripMenuItem"
        resources.ApplyResources(Me.StartTestMeasurementToolStripMenuItem, "StartTestMeasurementToolStripMenuItem")
        '
        'CommandToolStripMenuItem
        '
        Me.CommandToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SendArbitraryCommandToolStripMenuItem})
        Me.CommandToolStripMenuItem.Name = "CommandToolStripMenuItem"
        resources.ApplyResources(Me.CommandToolStripMenuItem, "CommandToolStripMenuItem")
        '
        'SendArbitraryCommandToolStripMenuItem
        '
        Me.SendArbitraryCommandToolStripMenuItem.Name = "SendArbitraryCommandToolStripMenuItem"
        resources.ApplyResources(Me.SendArbitraryCommandToolStripMenuItem, "SendArbitraryCommandToolStripMenuItem")
        '
        'Btn_LCR_mode
        '
        resources.ApplyResources(Me.Btn_LCR_mode, "Btn_LCR_mode")
        Me.Btn_LCR_mode.Name = "Btn_LCR_mode"
        Me.Btn_LCR_mode.UseVisualStyleBackColor = True
        '
        'Btn_LCR_set
        '
        resources.ApplyResources(Me.Btn_LCR_set, "Btn_LCR_set")
        Me.Btn_LCR_set.Name = "Btn_LCR_set"
        Me.Btn_LCR_set.UseVisualStyleBackColor = True
        '
        'Tbx_LCR_para1
        '
        resources.ApplyResources(Me.Tbx_LCR_para1, "Tbx_LCR_para1")
        Me.Tbx_LCR_para1.Name = "Tbx_LCR_para1"
        Me.Tbx_LCR_para1.ReadOnly = True
        '
        'Tbx_LCR_para2
        '
        resources.ApplyResources(Me.Tbx_LCR_para2, "Tbx_LCR_para2")
        Me.Tbx_LCR_para2.Name = "Tbx_LCR_para2"
        Me.Tbx_LCR_para2.ReadOnly = True
        '
        'Tbx_LCR_para3
        '
        resources.ApplyResources(Me.Tbx_LCR_para3, "Tbx_LCR_para3")
        Me.Tbx_LCR_para3.Name = "Tbx_LCR_para3"
        Me.Tbx_LCR_para3.ReadOnly = True
        '
        'Tbx_LCR_para4
        '
        resources.ApplyResources(Me.Tbx_LCR_para4, "Tbx_LCR_para4")
        Me.Tbx_LCR_para4.Name = "Tbx_LCR_para4"
        Me.Tbx_LCR_para4.ReadOnly = True
        '
        'Tmr_meas
        '
        Me.Tmr_meas.Interval = 10
        '
        'Gbx_DC_set
        '
        Me.Gbx_DC_set.Controls.Add(Me.Tbx_LCR_DC_TEMP)
        Me.Gbx_DC_set.Controls.Add(Me.Lbl_LCR_DC_TEMP)
        Me.Gbx_DC_set.Controls.Add(Me.Tbx_LCR_DC_LINE)
        Me.Gbx_DC_set.Controls.Add(Me.Lbl_LCR_DC_LINE)
        Me.Gbx_DC_set.Controls.Add(Me.Tbx_LCR_DC_ADJDLY)
        Me.Gbx_DC_set.Controls.Add(Me.Lbl_LCR_DC_ADJDLY)
        Me.Gbx_DC_set.Controls.Add(Me.Tbx_LCR_DC_DCDLY)
        Me.Gbx_DC_set.Controls.Add(Me.Lbl_LCR_DC_DCDLY)
        Me.Gbx_DC_set.Controls.Add(Me.Tbx_LCR_DC_DELAY)
        Me.Gbx_DC_set.Controls.Add(Me.Tbx_LCR_DC_DCADJ)
        Me.Gbx_DC_set.Controls.Add(Me.Tbx_LCR_DC_AVG)
        Me.Gbx_DC_set.Controls.Add(Me.Tbx_LCR_DC_SPEED)
        Me.Gbx_DC_set.Controls.Add(Me.Lbl_LCR_DC_DELAY)
        Me.Gbx_DC_set.Controls.Add(Me.Tbx_LCR_DC_LOWZ)
        Me.Gbx_DC_set.Controls.Add(Me.Lbl_LCR_DC_DCADJ)
        Me.Gbx_DC_set.Controls.Add(Me.Tbx_LCR_DC_RANGE)
        Me.Gbx_DC_set.Controls.Add(Me.Tbx_LCR_DC_LIMIT)
        Me.Gbx_DC_set.Controls.Add(Me.Lbl_LCR_DC_RANGE)
        Me.Gbx_DC_set.Controls.Add(Me.Lbl_LCR_DC_AVG)
        Me.Gbx_DC_set.Controls.Add(Me.Tbx_LCR_DC_LEVEL)
        Me.Gbx_DC_set.Controls.Add(Me.Lbl_LCR_DC_LEVEL)
        Me.Gbx_DC_set.Controls.Add(Me.Lbl_LCR_DC_LIMIT)
        Me.Gbx_DC_set.Controls.Add(Me.Lbl_LCR_DC_LOWZ)
        Me.Gbx_DC_set.Controls.Add(Me.Lbl_LCR_DC_SPEED)
        resources.ApplyResources(Me.Gbx_DC_set, "Gbx_DC_set")
        Me.Gbx_DC_set.Name = "Gbx_DC_set"
        Me.Gbx_DC_set.TabStop = False
        '
        'Tbx_LCR_DC_TEMP
        '
        resources.ApplyResources(Me.Tbx_LCR_DC_TEMP, "Tbx_LCR_DC_TEMP")
        Me.Tbx_LCR_DC_TEMP.Name = "Tbx_LCR_DC_TEMP"
        Me.Tbx_LCR_DC_TEMP.ReadOnly = True
        '
        'Lbl_LCR_DC_TEMP
        '
        resources.ApplyResources(Me.Lbl_LCR_DC_TEMP, "Lbl_LCR_DC_TEMP")
        Me.Lbl_LCR_DC_TEMP.Name = "Lbl_LCR_DC_TEMP"
        '
        'Tbx_LCR_DC_LINE
        '
        resources.ApplyResources(Me.Tbx_LCR_DC_LINE, "Tbx_LCR_DC_LINE")
        Me.Tbx_LCR_DC_LINE.Name = "Tbx_LCR_DC_LINE"
        Me.Tbx_LCR_DC_LINE.ReadOnly = True
        '
        'Lbl_LCR_DC_LINE
        '
        resources.ApplyResources(Me.Lbl_LCR_DC_LINE, "Lbl_LCR_DC_LINE")
        Me.Lbl_LCR_DC_LINE.Name = "Lbl_LCR_DC_LINE"
        '
        'Tbx_LCR_DC_ADJDLY
        '
        resources.ApplyResources(Me.Tbx_LCR_DC_ADJDLY, "Tbx_LCR_DC_ADJDLY")
        Me.Tbx_LCR_DC_ADJDLY.Name = "Tbx_LCR_DC_ADJDLY"
        Me.Tbx_LCR_DC_ADJDLY.ReadOnly = True
        '
        'Lbl_LCR_DC_ADJDLY
        '
        resources.ApplyResources(Me.Lbl_LCR_DC_ADJDLY, "Lbl_LCR_DC_ADJDLY")
        Me.Lbl_LCR_DC_ADJDLY.Name = "Lbl_LCR_DC_ADJDLY"
        '
        'Tbx_LCR_DC_DCDLY
        '
        resources.ApplyResources(Me.Tbx_LCR_DC_DCDLY, "Tbx_LCR_DC_DCDLY")
        Me.Tbx_LCR_DC_DCDLY.Name = "Tbx_LCR_DC_DCDLY"
        Me.Tbx_LCR_DC_DCDLY.ReadOnly = True
        '
        'Lbl_LCR_DC_DCDLY
        '
        resources.ApplyResources(Me.Lbl_LCR_DC_DCDLY, "Lbl_LCR_DC_DCDLY")
        Me.Lbl_LCR_DC_DCDLY.Name = "Lbl_LCR_DC_DCDLY"
        '
        'Tbx_LCR_DC_DELAY
        '
        resources.ApplyResources(Me.Tbx_LCR_DC_DELAY, "Tbx_LCR_DC_DELAY")
        Me.Tbx_LCR_DC_DELAY.Name = "Tbx_LCR_DC_DELAY"
        Me.Tbx_LCR_DC_DELAY.ReadOnly = True
        '
        'Tbx_LCR_DC_DCADJ
        '
        resources.ApplyResources(Me.Tbx_LCR_DC_DCADJ, "Tbx_LCR_DC_DCADJ")
        Me.Tbx_LCR_DC_DCADJ.Name = "Tbx_LCR_DC_DCADJ"
        Me.Tbx_LCR_DC_DCADJ.ReadOnly = True
        '
        'Tbx_LCR_DC_AVG
        '
        resources.ApplyResources(Me.Tbx_LCR_DC_AVG, "Tbx_LCR_DC_AVG")
        Me.Tbx_LCR_DC_AVG.Name = "Tbx_LCR_DC_AVG"
        Me.Tbx_LCR_DC_AVG.ReadOnly = True
        '
        'Tbx_LCR_DC_SPEED
        '
        resources.ApplyResources(Me.Tbx_LCR_DC_SPEED, "Tbx_LCR_DC_SPEED")
        Me.Tbx_LCR_DC_SPEED.Name = "Tbx_LCR_DC_SPEED"
        Me.Tbx_LCR_DC_SPEED.ReadOnly = True
        '
        'Lbl_LCR_DC_DELAY
        '
        resources.ApplyResources(Me.Lbl_LCR_DC_DELAY, "Lbl_LCR_DC_DELAY")
        Me.Lbl_LCR_DC_DELAY.Name = "Lbl_LCR_DC_DELAY"
        '
        'Tbx_LCR_DC_LOWZ
        '
        resources.ApplyResources(Me.Tbx_LCR_DC_LOWZ, "Tbx_LCR_DC_LOWZ")
        Me.Tbx_LCR_DC_LOWZ.Name = "Tbx_LCR_DC_LOWZ"
        Me.Tbx_LCR_DC_LOWZ.ReadOnly = True
        '
        'Lbl_LCR_DC_DCADJ
        '
        resources.ApplyResources(Me.Lbl_LCR_DC_DCADJ, "Lbl_LCR_DC_DCADJ")
        Me.Lbl_LCR_DC_DCADJ.Name = "Lbl_LCR_DC_DCADJ"
        '
        'Tbx_LCR_DC_RANGE
        '
        resources.ApplyResources(Me.Tbx_LCR_DC_RANGE, "Tbx_LCR_DC_RANGE")
        Me.Tbx_LCR_DC_RANGE.Name = "Tbx_LCR_DC_RANGE"
        Me.Tbx_LCR_DC_RANGE.ReadOnly = True
        '
        'Tbx_LCR_DC_LIMIT
        '
        resources.ApplyResources(Me.Tbx_LCR_DC_LIMIT, "Tbx_LCR_DC_LIMIT")
        Me.Tbx_LCR_DC_LIMIT.Name = "Tbx_LCR_DC_LIMIT"
        Me.Tbx_LCR_DC_LIMIT.ReadOnly = True
        '
        'Lbl_LCR_DC_RANGE
        '
        resources.ApplyResources(Me.Lbl_LCR_DC_RANGE, "Lbl_LCR_DC_RANGE")
        Me.Lbl_LCR_DC_RANGE.Name = "Lbl_LCR_DC_RANGE"
        '
        'Lbl_LCR_DC_AVG
        '
        resources.ApplyResources(Me.Lbl_LCR_DC_AVG, "Lbl_LCR_DC_AVG")
        Me.Lbl_LCR_DC_AVG.Name = "Lbl_LCR_DC_AVG"
        '
        'Tbx_LCR_DC_LEVEL
        '
        resources.ApplyResources(Me.Tbx_LCR_DC_LEVEL, "Tbx_LCR_DC_LEVEL")
        Me.Tbx_LCR_DC_LEVEL.Name = "Tbx_LCR_DC_LEVEL"
        Me.Tbx_LCR_DC_LEVEL.ReadOnly = True
        '
        'Lbl_LCR_DC_LEVEL
        '
        resources.ApplyResources(Me.Lbl_LCR_DC_LEVEL, "Lbl_LCR_DC_LEVEL")
        Me.Lbl_LCR_DC_LEVEL.Name = "Lbl_LCR_DC_LEVEL"
        '
        'Lbl_LCR_DC_LIMIT
        '
        resources.ApplyResources(Me.Lbl_LCR_DC_LIMIT, "Lbl_LCR_DC_LIMIT")
        Me.Lbl_LCR_DC_LIMIT.Name = "Lbl_LCR_DC_LIMIT"
        '
        'Lbl_LCR_DC_LOWZ
        '
        resources.ApplyResources(Me.Lbl_LCR_DC_LOWZ, "Lbl_LCR_DC_LOWZ")
        Me.Lbl_LCR_DC_LOWZ.Name = "Lbl_LCR_DC_LOWZ"
        '
        'Lbl_LCR_DC_SPEED
        '
        resources.ApplyResources(Me.Lbl_LCR_DC_SPEED, "Lbl_LCR_DC_SPEED")
        Me.Lbl_LCR_DC_SPEED.Name = "Lbl_LCR_DC_SPEED"
        '
        'Btn_LCR_trig
        '
        Me.Btn_LCR_trig.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        resources.ApplyResources(Me.Btn_LCR_trig, "Btn_LCR_trig")
        Me.Btn_LCR_trig.Name = "Btn_LCR_trig"
        Me.Btn_LCR_trig.UseVisualStyleBackColor = False
        '
        'Btn_TRANS_trig
        '
        Me.Btn_TRANS_trig.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        resources.ApplyResources(Me.Btn_TRANS_trig, "Btn_TRANS_trig")
        Me.Btn_TRANS_trig.Name = "Btn_TRANS_trig"
        Me.Btn_TRANS_trig.UseVisualStyleBackColor = False
        '
        'PictBox_Model
        '
        resources.ApplyResources(Me.PictBox_Model, "PictBox_Model")
        Me.PictBox_Model.Name = "PictBox_Model"
        Me.PictBox_Model.TabStop = False
        '
        'Form_LCR
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_TRANS_trig)
        Me.Controls.Add(Me.Btn_LCR_trig)
        Me.Controls.Add(Me.Tbx_LCR_para4)
        Me.Controls.Add(Me.Tbx_LCR_para3)
        Me.Controls.Add(Me.Tbx_LCR_para2)
        Me.Controls.Add(Me.Tbx_LCR_para1)
        Me.Controls.Add(Me.Btn_LCR_set)
        Me.Controls.Add(Me.Btn_LCR_mode)
        Me.Controls.Add(Me.Btn_LCR_para3)
        Me.Controls.Add(Me.Btn_LCR_para4)
        Me.Controls.Add(Me.Btn_LCR_para2)
        Me.Controls.Add(Me.Btn_LCR_para1)
        Me.Controls.Add(Me.Gbx_AC_set)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Gbx_DC_set)
        Me.Controls.Add(Me.PictBox_Model)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_LCR"
        Me.Gbx_AC_set.ResumeLayout(False)
        Me.Gbx_AC_set.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Gbx_DC_set.ResumeLayout(False)
        Me.Gbx_DC_set.PerformLayout()
        CType(Me.PictBox_Model, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Gbx_AC_set As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_LCR_para1 As System.Windows.Forms.Button
    Friend WithEvents Btn_LCR_para2 As System.Windows.Forms.Button
    Friend WithEvents Btn_LCR_para4 As System.Windows.Forms.Button
    Friend WithEvents Btn_LCR_para3 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Btn_LCR_mode As System.Windows.Forms.Button
    Friend WithEvents Btn_LCR_set As System.Windows.Forms.Button
    Friend WithEvents Tbx_LCR_para1 As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_para2 As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_para3 As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_para4 As System.Windows.Forms.TextBox
    Friend WithEvents Tmr_meas As System.Windows.Forms.Timer
    Friend WithEvents Lbl_LCR_DCBIAS As System.Windows.Forms.Label
    Friend WithEvents Lbl_LCR_DELAY As System.Windows.Forms.Label
    Friend WithEvents Lbl_LCR_AVG As System.Windows.Forms.Label
    Friend WithEvents Lbl_LCR_TRIG As System.Windows.Forms.Label
    Friend WithEvents Lbl_LCR_SPEED As System.Windows.Forms.Label
    Friend WithEvents Lbl_LCR_LOWZ As System.Windows.Forms.Label
    Friend WithEvents Lbl_LCR_LIMIT As System.Windows.Forms.Label
    Friend WithEvents Lbl_LCR_LEVEL As System.Windows.Forms.Label
    Friend WithEvents Lbl_LCR_FREQ As System.Windows.Forms.Label
    Friend WithEvents Tbx_LCR_FREQ As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_LCR_RANGE As System.Windows.Forms.Label
    Friend WithEvents Tbx_LCR_LOWZ As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_RANGE As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_LIMIT As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_LEVEL As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_DCBIAS As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_DELAY As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_AVG As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_TRIG As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_SPEED As System.Windows.Forms.TextBox
    Friend WithEvents Gbx_DC_set As System.Windows.Forms.GroupBox
    Friend WithEvents Tbx_LCR_DC_DELAY As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_DC_DCADJ As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_DC_AVG As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_DC_SPEED As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_LCR_DC_DELAY As System.Windows.Forms.Label
    Friend WithEvents Tbx_LCR_DC_LOWZ As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_LCR_DC_DCADJ As System.Windows.Forms.Label
    Friend WithEvents Tbx_LCR_DC_RANGE As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_LCR_DC_LIMIT As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_LCR_DC_RANGE As System.Windows.Forms.Label
    Friend WithEvents Lbl_LCR_DC_AVG As System.Windows.Forms.Label
    Friend WithEvents Tbx_LCR_DC_LEVEL As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_LCR_DC_LEVEL As System.Windows.Forms.Label
    Friend WithEvents Lbl_LCR_DC_LIMIT As System.Windows.Forms.Label
    Friend WithEvents Lbl_LCR_DC_LOWZ As System.Windows.Forms.Label
    Friend WithEvents Lbl_LCR_DC_SPEED As System.Windows.Forms.Label
    Friend WithEvents Btn_LCR_trig As System.Windows.Forms.Button
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitLCRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MeasureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntervalMeasurementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartTestMeasurementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SweepMeasurementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AcquirePressingEnterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tbx_LCR_SYNC As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_LCR_SYNC As System.Windows.Forms.Label
    Friend WithEvents Tbx_LCR_DC_LINE As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_LCR_DC_LINE As System.Windows.Forms.Label
    Friend WithEvents Tbx_LCR_DC_ADJDLY As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_LCR_DC_ADJDLY As System.Windows.Forms.Label
    Friend WithEvents Tbx_LCR_DC_DCDLY As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_LCR_DC_DCDLY As System.Windows.Forms.Label
    Friend WithEvents Tbx_LCR_DC_TEMP As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_LCR_DC_TEMP As System.Windows.Forms.Label
    Friend WithEvents Btn_TRANS_trig As System.Windows.Forms.Button
    Friend WithEvents PictBox_Model As System.Windows.Forms.PictureBox
    Friend WithEvents CommandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendArbitraryCommandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
