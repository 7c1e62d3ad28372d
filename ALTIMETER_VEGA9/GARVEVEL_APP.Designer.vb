<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GARVEVEL_APP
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Resources1 As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GARVEVEL_APP))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button_USB = New System.Windows.Forms.Button()
        Me.RadioButton_Settings = New System.Windows.Forms.RadioButton()
        Me.RadioButton_DownloadMemory = New System.Windows.Forms.RadioButton()
        Me.RadioButton_FormatMemory = New System.Windows.Forms.RadioButton()
        Me.RadioButton_OpenFile = New System.Windows.Forms.RadioButton()
        Me.Label_MainMenu = New System.Windows.Forms.Label()
        Me.Button_ReadStop = New System.Windows.Forms.Button()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.Label_Status1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label_altm = New System.Windows.Forms.Label()
        Me.Chart_ALT = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label_t = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Chart_SIG = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Chart_PRE = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Chart_VEL = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Chart_ACC = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Chart_TMP = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Button_Screenshot = New System.Windows.Forms.Button()
        Me.RadioButton_Main = New System.Windows.Forms.RadioButton()
        Me.Label_Gavg = New System.Windows.Forms.Label()
        Me.Label_ALgma = New System.Windows.Forms.Label()
        Me.Label_Tgmax = New System.Windows.Forms.Label()
        Me.Label_Gmax = New System.Windows.Forms.Label()
        Me.Label_Vmde = New System.Windows.Forms.Label()
        Me.Label_Vdes = New System.Windows.Forms.Label()
        Me.Label_Vmas = New System.Windows.Forms.Label()
        Me.Label_Vasc = New System.Windows.Forms.Label()
        Me.Label_Tdes = New System.Windows.Forms.Label()
        Me.Label_Tasc = New System.Windows.Forms.Label()
        Me.Label_ALvma = New System.Windows.Forms.Label()
        Me.Label_ALmax = New System.Windows.Forms.Label()
        Me.Button_PLOT = New System.Windows.Forms.Button()
        Me.TextBox_Ymax = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox_Ymin = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox_Xmax = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox_Xmin = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBox_SetupTime = New System.Windows.Forms.TextBox()
        Me.TextBox_FilterFactor = New System.Windows.Forms.TextBox()
        Me.CheckBox_TestMode = New System.Windows.Forms.CheckBox()
        Me.TextBox_DeviceID = New System.Windows.Forms.TextBox()
        Me.Button_ResetAll = New System.Windows.Forms.Button()
        Me.Button_Disconnect = New System.Windows.Forms.Button()
        Me.Button_INT = New System.Windows.Forms.Button()
        Me.Button_BG = New System.Windows.Forms.Button()
        Me.Button_EN = New System.Windows.Forms.Button()
        Me.TextBox_FilterSpeed = New System.Windows.Forms.TextBox()
        Me.TextBox_FilterAcceleration = New System.Windows.Forms.TextBox()
        Me.CheckBox_40SPS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_20SPS = New System.Windows.Forms.CheckBox()
        Me.TextBox_Data = New System.Windows.Forms.TextBox()
        Me.Label_SetupTime = New System.Windows.Forms.Label()
        Me.Button_VEGA9 = New System.Windows.Forms.Button()
        Me.Label_SettingAltimeter = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ProgressBar_Main = New System.Windows.Forms.ProgressBar()
        Me.Label_DeviceID = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape10 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape8 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape7 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape6 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label_times = New System.Windows.Forms.Label()
        Me.TextBox_Notes = New ALTIMETER_VEGA9.WaterMarkTextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Chart_ALT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.Chart_SIG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.Chart_PRE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.Chart_VEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.Chart_ACC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.Chart_TMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Button_USB
        '
        Me.Button_USB.BackColor = System.Drawing.Color.Brown
        Me.Button_USB.Enabled = False
        Me.Button_USB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_USB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_USB.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button_USB.Location = New System.Drawing.Point(233, 6)
        Me.Button_USB.Name = "Button_USB"
        Me.Button_USB.Size = New System.Drawing.Size(84, 48)
        Me.Button_USB.TabIndex = 0
        Me.Button_USB.TabStop = False
        Me.Button_USB.Text = "USB IS NOT CONNECTED"
        Me.Button_USB.UseVisualStyleBackColor = False
        '
        'RadioButton_Settings
        '
        Me.RadioButton_Settings.AutoSize = True
        Me.RadioButton_Settings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton_Settings.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.RadioButton_Settings.Location = New System.Drawing.Point(6, 25)
        Me.RadioButton_Settings.Name = "RadioButton_Settings"
        Me.RadioButton_Settings.Size = New System.Drawing.Size(87, 17)
        Me.RadioButton_Settings.TabIndex = 2
        Me.RadioButton_Settings.TabStop = True
        Me.RadioButton_Settings.Text = "SETTINGS"
        Me.ToolTip1.SetToolTip(Me.RadioButton_Settings, "Select to access the settings.")
        Me.RadioButton_Settings.UseVisualStyleBackColor = True
        '
        'RadioButton_DownloadMemory
        '
        Me.RadioButton_DownloadMemory.AutoSize = True
        Me.RadioButton_DownloadMemory.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton_DownloadMemory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton_DownloadMemory.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.RadioButton_DownloadMemory.Location = New System.Drawing.Point(149, 25)
        Me.RadioButton_DownloadMemory.Name = "RadioButton_DownloadMemory"
        Me.RadioButton_DownloadMemory.Size = New System.Drawing.Size(73, 17)
        Me.RadioButton_DownloadMemory.TabIndex = 4
        Me.RadioButton_DownloadMemory.TabStop = True
        Me.RadioButton_DownloadMemory.Text = "DL MEM"
        Me.ToolTip1.SetToolTip(Me.RadioButton_DownloadMemory, "Select to download data from the memory.")
        Me.RadioButton_DownloadMemory.UseVisualStyleBackColor = True
        '
        'RadioButton_FormatMemory
        '
        Me.RadioButton_FormatMemory.AutoSize = True
        Me.RadioButton_FormatMemory.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton_FormatMemory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton_FormatMemory.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.RadioButton_FormatMemory.Location = New System.Drawing.Point(114, 45)
        Me.RadioButton_FormatMemory.Name = "RadioButton_FormatMemory"
        Me.RadioButton_FormatMemory.Size = New System.Drawing.Size(108, 17)
        Me.RadioButton_FormatMemory.TabIndex = 5
        Me.RadioButton_FormatMemory.TabStop = True
        Me.RadioButton_FormatMemory.Text = "FORMAT MEM"
        Me.ToolTip1.SetToolTip(Me.RadioButton_FormatMemory, "Select to delete all data from the memory." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This will delete" & _
        " the signature as well as the flight record.")
        Me.RadioButton_FormatMemory.UseVisualStyleBackColor = True
        '
        'RadioButton_OpenFile
        '
        Me.RadioButton_OpenFile.AutoSize = True
        Me.RadioButton_OpenFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton_OpenFile.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.RadioButton_OpenFile.Location = New System.Drawing.Point(6, 45)
        Me.RadioButton_OpenFile.Name = "RadioButton_OpenFile"
        Me.RadioButton_OpenFile.Size = New System.Drawing.Size(89, 17)
        Me.RadioButton_OpenFile.TabIndex = 3
        Me.RadioButton_OpenFile.TabStop = True
        Me.RadioButton_OpenFile.Text = "OPEN FILE"
        Me.ToolTip1.SetToolTip(Me.RadioButton_OpenFile, "Select to open data file. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Use this to l" & _
        "oad data for display.")
        Me.RadioButton_OpenFile.UseVisualStyleBackColor = True
        '
        'Label_MainMenu
        '
        Me.Label_MainMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_MainMenu.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_MainMenu.Location = New System.Drawing.Point(3, 1)
        Me.Label_MainMenu.Name = "Label_MainMenu"
        Me.Label_MainMenu.Size = New System.Drawing.Size(221, 20)
        Me.Label_MainMenu.TabIndex = 0
        Me.Label_MainMenu.Text = "MAIN MENU"
        Me.Label_MainMenu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_ReadStop
        '
        Me.Button_ReadStop.Location = New System.Drawing.Point(120, 78)
        Me.Button_ReadStop.Name = "Button_ReadStop"
        Me.Button_ReadStop.Size = New System.Drawing.Size(90, 23)
        Me.Button_ReadStop.TabIndex = 7
        Me.Button_ReadStop.Text = "READ/STOP"
        Me.Button_ReadStop.UseVisualStyleBackColor = True
        '
        'Button_Apply
        '
        Me.Button_Apply.Location = New System.Drawing.Point(15, 78)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(90, 23)
        Me.Button_Apply.TabIndex = 6
        Me.Button_Apply.Text = "APPLY/START"
        Me.Button_Apply.UseVisualStyleBackColor = True
        '
        'Label_Status1
        '
        Me.Label_Status1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Status1.ForeColor = System.Drawing.Color.Red
        Me.Label_Status1.Location = New System.Drawing.Point(608, 89)
        Me.Label_Status1.Name = "Label_Status1"
        Me.Label_Status1.Size = New System.Drawing.Size(261, 20)
        Me.Label_Status1.TabIndex = 0
        Me.Label_Status1.Text = "STATUS 1"
        Me.Label_Status1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(232, 119)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(772, 493)
        Me.TabControl1.TabIndex = 31
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Navy
        Me.TabPage1.Controls.Add(Me.Label_altm)
        Me.TabPage1.Controls.Add(Me.Chart_ALT)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(764, 464)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ALTITUDE"
        '
        'Label_altm
        '
        Me.Label_altm.AutoSize = True
        Me.Label_altm.BackColor = System.Drawing.SystemColors.Info
        Me.Label_altm.Location = New System.Drawing.Point(2, 0)
        Me.Label_altm.Name = "Label_altm"
        Me.Label_altm.Size = New System.Drawing.Size(59, 13)
        Me.Label_altm.TabIndex = 33
        Me.Label_altm.Text = "Altitude (m)"
        '
        'Chart_ALT
        '
        ChartArea5.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        ChartArea5.AxisX.LabelStyle.Format = "{N2}"
        ChartArea5.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        ChartArea5.AxisY.IsStartedFromZero = False
        ChartArea5.Name = "ALT"
        ChartArea5.Position.Auto = False
        ChartArea5.Position.Height = 92.0!
        ChartArea5.Position.Width = 94.0!
        ChartArea5.Position.X = 3.0!
        ChartArea5.Position.Y = 3.0!
        Me.Chart_ALT.ChartAreas.Add(ChartArea5)
        Me.Chart_ALT.Location = New System.Drawing.Point(0, 0)
        Me.Chart_ALT.Name = "Chart_ALT"
        Series5.BorderWidth = 2
        Series5.ChartArea = "ALT"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Name = "ALT"
        Series5.SmartLabelStyle.MinMovingDistance = 10.0R
        Me.Chart_ALT.Series.Add(Series5)
        Me.Chart_ALT.Size = New System.Drawing.Size(768, 464)
        Me.Chart_ALT.TabIndex = 32
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Navy
        Me.TabPage5.Controls.Add(Me.Label_t)
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Controls.Add(Me.Chart_SIG)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(764, 464)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "SIGNATURE"
        '
        'Label_t
        '
        Me.Label_t.AutoSize = True
        Me.Label_t.BackColor = System.Drawing.SystemColors.Info
        Me.Label_t.Location = New System.Drawing.Point(684, 0)
        Me.Label_t.Name = "Label_t"
        Me.Label_t.Size = New System.Drawing.Size(83, 13)
        Me.Label_t.TabIndex = 35
        Me.Label_t.Text = "Temperature (C)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Info
        Me.Label3.Location = New System.Drawing.Point(2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Height (m)"
        '
        'Chart_SIG
        '
        ChartArea1.AxisX.LabelStyle.Format = "{N2}"
        ChartArea1.AxisY.IsStartedFromZero = False
        ChartArea1.AxisY2.IsStartedFromZero = False
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorTickMark.Enabled = False
        ChartArea1.Name = "SIG"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 92.0!
        ChartArea1.Position.Width = 94.0!
        ChartArea1.Position.X = 3.0!
        ChartArea1.Position.Y = 3.0!
        Me.Chart_SIG.ChartAreas.Add(ChartArea1)
        Me.Chart_SIG.Location = New System.Drawing.Point(0, 0)
        Me.Chart_SIG.Name = "Chart_SIG"
        Series1.BorderWidth = 2
        Series1.ChartArea = "SIG"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Name = "SIG"
        Series6.ChartArea = "SIG"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Name = "SIGT"
        Series6.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.Chart_SIG.Series.Add(Series1)
        Me.Chart_SIG.Series.Add(Series6)
        Me.Chart_SIG.Size = New System.Drawing.Size(768, 464)
        Me.Chart_SIG.TabIndex = 33
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Navy
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Chart_PRE)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(764, 464)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "PRESSURE"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Info
        Me.Label4.Location = New System.Drawing.Point(2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Pressure (kPa)"
        '
        'Chart_PRE
        '
        ChartArea2.AxisX.LabelStyle.Format = "{N2}"
        ChartArea2.AxisY.IsStartedFromZero = False
        ChartArea2.Name = "PRE"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 92.0!
        ChartArea2.Position.Width = 94.0!
        ChartArea2.Position.X = 3.0!
        ChartArea2.Position.Y = 3.0!
        Me.Chart_PRE.ChartAreas.Add(ChartArea2)
        Me.Chart_PRE.Location = New System.Drawing.Point(0, 0)
        Me.Chart_PRE.Name = "Chart_PRE"
        Series2.BorderWidth = 2
        Series2.ChartArea = "PRE"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Name = "PRE"
        Me.Chart_PRE.Series.Add(Series2)
        Me.Chart_PRE.Size = New System.Drawing.Size(768, 464)
        Me.Chart_PRE.TabIndex = 34
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Navy
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Chart_VEL)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(764, 464)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "SPEED"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Info
        Me.Label5.Location = New System.Drawing.Point(2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Speed (m/sec)"
        '
        'Chart_VEL
        '
        ChartArea3.AxisX.LabelStyle.Format = "{N2}"
        ChartArea3.AxisY.IsStartedFromZero = False
        ChartArea3.Name = "VEL"
        ChartArea3.Position.Auto = False
        ChartArea3.Position.Height = 92.0!
        ChartArea3.Position.Width = 94.0!
        ChartArea3.Position.X = 3.0!
        ChartArea3.Position.Y = 3.0!
        Me.Chart_VEL.ChartAreas.Add(ChartArea3)
        Me.Chart_VEL.Location = New System.Drawing.Point(0, 0)
        Me.Chart_VEL.Name = "Chart_VEL"
        Series3.BorderWidth = 2
        Series3.ChartArea = "VEL"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Name = "VEL"
        Me.Chart_VEL.Series.Add(Series3)
        Me.Chart_VEL.Size = New System.Drawing.Size(768, 464)
        Me.Chart_VEL.TabIndex = 35
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Navy
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.Chart_ACC)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(764, 464)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "ACCELERATION"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Info
        Me.Label6.Location = New System.Drawing.Point(2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Acceleration (g)"
        '
        'Chart_ACC
        '
        ChartArea4.AxisX.LabelStyle.Format = "{N2}"
        ChartArea4.AxisY.IsStartedFromZero = False
        ChartArea4.Name = "ACC"
        ChartArea4.Position.Auto = False
        ChartArea4.Position.Height = 92.0!
        ChartArea4.Position.Width = 94.0!
        ChartArea4.Position.X = 3.0!
        ChartArea4.Position.Y = 3.0!
        Me.Chart_ACC.ChartAreas.Add(ChartArea4)
        Me.Chart_ACC.Location = New System.Drawing.Point(0, 0)
        Me.Chart_ACC.Name = "Chart_ACC"
        Series4.BorderWidth = 2
        Series4.ChartArea = "ACC"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Name = "ACC"
        Me.Chart_ACC.Series.Add(Series4)
        Me.Chart_ACC.Size = New System.Drawing.Size(768, 464)
        Me.Chart_ACC.TabIndex = 36
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.Navy
        Me.TabPage6.Controls.Add(Me.Label12)
        Me.TabPage6.Controls.Add(Me.Chart_TMP)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(764, 464)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "TEMPERATURE"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Info
        Me.Label12.Location = New System.Drawing.Point(2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 13)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Temperature (C)"
        '
        'Chart_TMP
        '
        ChartArea6.AxisX.LabelStyle.Format = "{N2}"
        ChartArea6.AxisY.IsStartedFromZero = False
        ChartArea6.Name = "TMP"
        ChartArea6.Position.Auto = False
        ChartArea6.Position.Height = 92.0!
        ChartArea6.Position.Width = 94.0!
        ChartArea6.Position.X = 3.0!
        ChartArea6.Position.Y = 3.0!
        Me.Chart_TMP.ChartAreas.Add(ChartArea6)
        Me.Chart_TMP.Location = New System.Drawing.Point(0, 0)
        Me.Chart_TMP.Name = "Chart_TMP"
        Series7.BorderWidth = 2
        Series7.ChartArea = "TMP"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.Name = "TMP"
        Me.Chart_TMP.Series.Add(Series7)
        Me.Chart_TMP.Size = New System.Drawing.Size(768, 464)
        Me.Chart_TMP.TabIndex = 37
        '
        'Button_Screenshot
        '
        Me.Button_Screenshot.BackColor = System.Drawing.Color.Navy
        Me.Button_Screenshot.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button_Screenshot.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_Screenshot.Location = New System.Drawing.Point(520, 88)
        Me.Button_Screenshot.Name = "Button_Screenshot"
        Me.Button_Screenshot.Size = New System.Drawing.Size(82, 23)
        Me.Button_Screenshot.TabIndex = 30
        Me.Button_Screenshot.Text = "SCREENSHOT"
        Me.ToolTip1.SetToolTip(Me.Button_Screenshot, "Takes a screenshot of the current window." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Files will b" & _
        "e saved in folder SCREENSHOTS " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the main program folder.")
        Me.Button_Screenshot.UseVisualStyleBackColor = False
        '
        'RadioButton_Main
        '
        Me.RadioButton_Main.AutoSize = True
        Me.RadioButton_Main.Checked = True
        Me.RadioButton_Main.Location = New System.Drawing.Point(7, 5)
        Me.RadioButton_Main.Name = "RadioButton_Main"
        Me.RadioButton_Main.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton_Main.TabIndex = 1
        Me.RadioButton_Main.TabStop = True
        Me.RadioButton_Main.UseVisualStyleBackColor = True
        Me.RadioButton_Main.Visible = False
        '
        'Label_Gavg
        '
        Me.Label_Gavg.AutoSize = True
        Me.Label_Gavg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Gavg.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Gavg.Location = New System.Drawing.Point(884, 63)
        Me.Label_Gavg.Name = "Label_Gavg"
        Me.Label_Gavg.Size = New System.Drawing.Size(42, 15)
        Me.Label_Gavg.TabIndex = 0
        Me.Label_Gavg.Text = "Gavg="
        Me.ToolTip1.SetToolTip(Me.Label_Gavg, Resources1.GetString("Label_Gavg.ToolTip"))
        '
        'Label_ALgma
        '
        Me.Label_ALgma.AutoSize = True
        Me.Label_ALgma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_ALgma.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_ALgma.Location = New System.Drawing.Point(520, 63)
        Me.Label_ALgma.Name = "Label_ALgma"
        Me.Label_ALgma.Size = New System.Drawing.Size(53, 15)
        Me.Label_ALgma.TabIndex = 0
        Me.Label_ALgma.Text = "ALgma="
        Me.ToolTip1.SetToolTip(Me.Label_ALgma, Resources1.GetString("Label_ALgma.ToolTip"))
        '
        'Label_Tgmax
        '
        Me.Label_Tgmax.AutoSize = True
        Me.Label_Tgmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Tgmax.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Tgmax.Location = New System.Drawing.Point(884, 35)
        Me.Label_Tgmax.Name = "Label_Tgmax"
        Me.Label_Tgmax.Size = New System.Drawing.Size(52, 15)
        Me.Label_Tgmax.TabIndex = 0
        Me.Label_Tgmax.Text = "Tgmax="
        Me.ToolTip1.SetToolTip(Me.Label_Tgmax, Resources1.GetString("Label_Tgmax.ToolTip"))
        '
        'Label_Gmax
        '
        Me.Label_Gmax.AutoSize = True
        Me.Label_Gmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Gmax.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Gmax.Location = New System.Drawing.Point(884, 7)
        Me.Label_Gmax.Name = "Label_Gmax"
        Me.Label_Gmax.Size = New System.Drawing.Size(47, 15)
        Me.Label_Gmax.TabIndex = 0
        Me.Label_Gmax.Text = "Gmax="
        Me.ToolTip1.SetToolTip(Me.Label_Gmax, Resources1.GetString("Label_Gmax.ToolTip"))
        '
        'Label_Vmde
        '
        Me.Label_Vmde.AutoSize = True
        Me.Label_Vmde.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Vmde.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Vmde.Location = New System.Drawing.Point(766, 35)
        Me.Label_Vmde.Name = "Label_Vmde"
        Me.Label_Vmde.Size = New System.Drawing.Size(46, 15)
        Me.Label_Vmde.TabIndex = 0
        Me.Label_Vmde.Text = "Vmde="
        Me.ToolTip1.SetToolTip(Me.Label_Vmde, Resources1.GetString("Label_Vmde.ToolTip"))
        '
        'Label_Vdes
        '
        Me.Label_Vdes.AutoSize = True
        Me.Label_Vdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Vdes.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Vdes.Location = New System.Drawing.Point(766, 7)
        Me.Label_Vdes.Name = "Label_Vdes"
        Me.Label_Vdes.Size = New System.Drawing.Size(41, 15)
        Me.Label_Vdes.TabIndex = 0
        Me.Label_Vdes.Text = "Vdes="
        Me.ToolTip1.SetToolTip(Me.Label_Vdes, Resources1.GetString("Label_Vdes.ToolTip"))
        '
        'Label_Vmas
        '
        Me.Label_Vmas.AutoSize = True
        Me.Label_Vmas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Vmas.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Vmas.Location = New System.Drawing.Point(649, 35)
        Me.Label_Vmas.Name = "Label_Vmas"
        Me.Label_Vmas.Size = New System.Drawing.Size(45, 15)
        Me.Label_Vmas.TabIndex = 0
        Me.Label_Vmas.Text = "Vmas="
        Me.ToolTip1.SetToolTip(Me.Label_Vmas, Resources1.GetString("Label_Vmas.ToolTip"))
        '
        'Label_Vasc
        '
        Me.Label_Vasc.AutoSize = True
        Me.Label_Vasc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Vasc.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Vasc.Location = New System.Drawing.Point(649, 7)
        Me.Label_Vasc.Name = "Label_Vasc"
        Me.Label_Vasc.Size = New System.Drawing.Size(40, 15)
        Me.Label_Vasc.TabIndex = 0
        Me.Label_Vasc.Text = "Vasc="
        Me.ToolTip1.SetToolTip(Me.Label_Vasc, Resources1.GetString("Label_Vasc.ToolTip"))
        '
        'Label_Tdes
        '
        Me.Label_Tdes.AutoSize = True
        Me.Label_Tdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Tdes.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Tdes.Location = New System.Drawing.Point(766, 63)
        Me.Label_Tdes.Name = "Label_Tdes"
        Me.Label_Tdes.Size = New System.Drawing.Size(41, 15)
        Me.Label_Tdes.TabIndex = 0
        Me.Label_Tdes.Text = "Tdes="
        Me.ToolTip1.SetToolTip(Me.Label_Tdes, "Time to descent.")
        '
        'Label_Tasc
        '
        Me.Label_Tasc.AutoSize = True
        Me.Label_Tasc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Tasc.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Tasc.Location = New System.Drawing.Point(649, 63)
        Me.Label_Tasc.Name = "Label_Tasc"
        Me.Label_Tasc.Size = New System.Drawing.Size(40, 15)
        Me.Label_Tasc.TabIndex = 0
        Me.Label_Tasc.Text = "Tasc="
        Me.ToolTip1.SetToolTip(Me.Label_Tasc, "Time to apogee.")
        '
        'Label_ALvma
        '
        Me.Label_ALvma.AutoSize = True
        Me.Label_ALvma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_ALvma.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_ALvma.Location = New System.Drawing.Point(520, 35)
        Me.Label_ALvma.Name = "Label_ALvma"
        Me.Label_ALvma.Size = New System.Drawing.Size(51, 15)
        Me.Label_ALvma.TabIndex = 0
        Me.Label_ALvma.Text = "ALvma="
        Me.ToolTip1.SetToolTip(Me.Label_ALvma, Resources1.GetString("Label_ALvma.ToolTip"))
        '
        'Label_ALmax
        '
        Me.Label_ALmax.AutoSize = True
        Me.Label_ALmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_ALmax.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_ALmax.Location = New System.Drawing.Point(520, 7)
        Me.Label_ALmax.Name = "Label_ALmax"
        Me.Label_ALmax.Size = New System.Drawing.Size(52, 15)
        Me.Label_ALmax.TabIndex = 0
        Me.Label_ALmax.Text = "ALmax="
        Me.ToolTip1.SetToolTip(Me.Label_ALmax, "Maximum altitude.")
        '
        'Button_PLOT
        '
        Me.Button_PLOT.Location = New System.Drawing.Point(327, 88)
        Me.Button_PLOT.Name = "Button_PLOT"
        Me.Button_PLOT.Size = New System.Drawing.Size(84, 23)
        Me.Button_PLOT.TabIndex = 28
        Me.Button_PLOT.Text = "PLOT"
        Me.ToolTip1.SetToolTip(Me.Button_PLOT, "Press to plot the chart for the corresponding metrics.")
        Me.Button_PLOT.UseVisualStyleBackColor = True
        '
        'TextBox_Ymax
        '
        Me.TextBox_Ymax.Location = New System.Drawing.Point(456, 34)
        Me.TextBox_Ymax.Name = "TextBox_Ymax"
        Me.TextBox_Ymax.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_Ymax.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.TextBox_Ymax, "Manually set up the upper limit for the Y-axis in the chart." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If left empty, the chart will be automatically scaled." & _
        "")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label21.Location = New System.Drawing.Point(415, 38)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Ymax="
        '
        'TextBox_Ymin
        '
        Me.TextBox_Ymin.Location = New System.Drawing.Point(456, 7)
        Me.TextBox_Ymin.Name = "TextBox_Ymin"
        Me.TextBox_Ymin.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_Ymin.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.TextBox_Ymin, "Manually set up the lower limit for the Y-axis in the chart." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If left empty, the chart will be automatically scaled." & _
        "")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label20.Location = New System.Drawing.Point(415, 11)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(36, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Ymin="
        '
        'TextBox_Xmax
        '
        Me.TextBox_Xmax.Location = New System.Drawing.Point(365, 34)
        Me.TextBox_Xmax.Name = "TextBox_Xmax"
        Me.TextBox_Xmax.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_Xmax.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.TextBox_Xmax, Resources1.GetString("TextBox_Xmax.ToolTip"))
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label19.Location = New System.Drawing.Point(324, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Xmax="
        '
        'TextBox_Xmin
        '
        Me.TextBox_Xmin.Location = New System.Drawing.Point(365, 7)
        Me.TextBox_Xmin.Name = "TextBox_Xmin"
        Me.TextBox_Xmin.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_Xmin.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.TextBox_Xmin, Resources1.GetString("TextBox_Xmin.ToolTip"))
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label14.Location = New System.Drawing.Point(324, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Xmin="
        '
        'TextBox_SetupTime
        '
        Me.TextBox_SetupTime.Location = New System.Drawing.Point(82, 162)
        Me.TextBox_SetupTime.Name = "TextBox_SetupTime"
        Me.TextBox_SetupTime.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_SetupTime.TabIndex = 10
        Me.TextBox_SetupTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox_SetupTime, "Idle time in minutes,  allowed for preparing the rocket. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "No act" & _
        "ions or commands will be taken/executed. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Min 0 - max 100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'TextBox_FilterFactor
        '
        Me.TextBox_FilterFactor.Location = New System.Drawing.Point(365, 63)
        Me.TextBox_FilterFactor.Name = "TextBox_FilterFactor"
        Me.TextBox_FilterFactor.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_FilterFactor.TabIndex = 26
        Me.TextBox_FilterFactor.Text = "4"
        Me.ToolTip1.SetToolTip(Me.TextBox_FilterFactor, Resources1.GetString("TextBox_FilterFactor.ToolTip"))
        '
        'CheckBox_TestMode
        '
        Me.CheckBox_TestMode.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_TestMode.BackColor = System.Drawing.Color.Maroon
        Me.CheckBox_TestMode.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.CheckBox_TestMode.Location = New System.Drawing.Point(137, 161)
        Me.CheckBox_TestMode.Name = "CheckBox_TestMode"
        Me.CheckBox_TestMode.Size = New System.Drawing.Size(87, 23)
        Me.CheckBox_TestMode.TabIndex = 16
        Me.CheckBox_TestMode.Text = "TEST MODE"
        Me.CheckBox_TestMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.CheckBox_TestMode, Resources1.GetString("CheckBox_TestMode.ToolTip"))
        Me.CheckBox_TestMode.UseVisualStyleBackColor = False
        '
        'TextBox_DeviceID
        '
        Me.TextBox_DeviceID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox_DeviceID.Location = New System.Drawing.Point(82, 187)
        Me.TextBox_DeviceID.MaxLength = 4
        Me.TextBox_DeviceID.Name = "TextBox_DeviceID"
        Me.TextBox_DeviceID.ReadOnly = True
        Me.TextBox_DeviceID.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_DeviceID.TabIndex = 99
        Me.TextBox_DeviceID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox_DeviceID, "Unique Device ID.   " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Example:  " & Global.Microsoft.VisualBasic.ChrW(34) & "7C4Q" & Global.Microsoft.VisualBasic.ChrW(34) & " or " & Global.Microsoft.VisualBasic.ChrW(34) & "25A1" & Global.Microsoft.VisualBasic.ChrW(34) & " " & _
        "etc. ")
        '
        'Button_ResetAll
        '
        Me.Button_ResetAll.Location = New System.Drawing.Point(135, 587)
        Me.Button_ResetAll.Name = "Button_ResetAll"
        Me.Button_ResetAll.Size = New System.Drawing.Size(88, 23)
        Me.Button_ResetAll.TabIndex = 21
        Me.Button_ResetAll.Text = "RESET ALL"
        Me.ToolTip1.SetToolTip(Me.Button_ResetAll, "Will reset the application." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If not saved, all data will be lost.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.Button_ResetAll.UseVisualStyleBackColor = True
        '
        'Button_Disconnect
        '
        Me.Button_Disconnect.Location = New System.Drawing.Point(137, 185)
        Me.Button_Disconnect.Name = "Button_Disconnect"
        Me.Button_Disconnect.Size = New System.Drawing.Size(87, 24)
        Me.Button_Disconnect.TabIndex = 17
        Me.Button_Disconnect.Text = "CONNECT"
        Me.ToolTip1.SetToolTip(Me.Button_Disconnect, Resources1.GetString("Button_Disconnect.ToolTip"))
        Me.Button_Disconnect.UseVisualStyleBackColor = True
        '
        'Button_INT
        '
        Me.Button_INT.BackColor = System.Drawing.Color.MintCream
        Me.Button_INT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_INT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_INT.Image = My.Resources.Resources.INT1
        Me.Button_INT.Location = New System.Drawing.Point(93, 587)
        Me.Button_INT.Name = "Button_INT"
        Me.Button_INT.Size = New System.Drawing.Size(36, 23)
        Me.Button_INT.TabIndex = 20
        Me.Button_INT.Text = "IN"
        Me.ToolTip1.SetToolTip(Me.Button_INT, "All balloon tips are in custom language.")
        Me.Button_INT.UseVisualStyleBackColor = False
        '
        'Button_BG
        '
        Me.Button_BG.BackColor = System.Drawing.Color.MintCream
        Me.Button_BG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_BG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_BG.Image = My.Resources.Resources.BG1
        Me.Button_BG.Location = New System.Drawing.Point(47, 587)
        Me.Button_BG.Name = "Button_BG"
        Me.Button_BG.Size = New System.Drawing.Size(36, 23)
        Me.Button_BG.TabIndex = 19
        Me.Button_BG.Text = "BG"
        Me.ToolTip1.SetToolTip(Me.Button_BG, "Всички помощни съвети са на Български." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.Button_BG.UseVisualStyleBackColor = False
        '
        'Button_EN
        '
        Me.Button_EN.BackColor = System.Drawing.Color.MintCream
        Me.Button_EN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_EN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_EN.Image = My.Resources.Resources.EN1
        Me.Button_EN.Location = New System.Drawing.Point(1, 587)
        Me.Button_EN.Name = "Button_EN"
        Me.Button_EN.Size = New System.Drawing.Size(36, 23)
        Me.Button_EN.TabIndex = 18
        Me.Button_EN.Text = "EN"
        Me.ToolTip1.SetToolTip(Me.Button_EN, "All balloon tips are in English.")
        Me.Button_EN.UseVisualStyleBackColor = False
        '
        'TextBox_FilterSpeed
        '
        Me.TextBox_FilterSpeed.Location = New System.Drawing.Point(456, 63)
        Me.TextBox_FilterSpeed.Name = "TextBox_FilterSpeed"
        Me.TextBox_FilterSpeed.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_FilterSpeed.TabIndex = 27
        Me.TextBox_FilterSpeed.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBox_FilterSpeed, Resources1.GetString("TextBox_FilterSpeed.ToolTip"))
        '
        'TextBox_FilterAcceleration
        '
        Me.TextBox_FilterAcceleration.Location = New System.Drawing.Point(456, 89)
        Me.TextBox_FilterAcceleration.Name = "TextBox_FilterAcceleration"
        Me.TextBox_FilterAcceleration.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_FilterAcceleration.TabIndex = 29
        Me.TextBox_FilterAcceleration.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBox_FilterAcceleration, Resources1.GetString("TextBox_FilterAcceleration.ToolTip"))
        '
        'CheckBox_40SPS
        '
        Me.CheckBox_40SPS.AutoSize = True
        Me.CheckBox_40SPS.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.CheckBox_40SPS.Location = New System.Drawing.Point(8, 141)
        Me.CheckBox_40SPS.Name = "CheckBox_40SPS"
        Me.CheckBox_40SPS.Size = New System.Drawing.Size(99, 17)
        Me.CheckBox_40SPS.TabIndex = 52
        Me.CheckBox_40SPS.Text = "40 SPS / 400 s"
        Me.ToolTip1.SetToolTip(Me.CheckBox_40SPS, "Sampling rate is 40 samples per second, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "thus each 25 msec. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To" & _
        "tal recording  time is 400 seconds.")
        Me.CheckBox_40SPS.UseVisualStyleBackColor = True
        '
        'CheckBox_20SPS
        '
        Me.CheckBox_20SPS.AutoSize = True
        Me.CheckBox_20SPS.Checked = True
        Me.CheckBox_20SPS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_20SPS.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.CheckBox_20SPS.Location = New System.Drawing.Point(124, 141)
        Me.CheckBox_20SPS.Name = "CheckBox_20SPS"
        Me.CheckBox_20SPS.Size = New System.Drawing.Size(99, 17)
        Me.CheckBox_20SPS.TabIndex = 53
        Me.CheckBox_20SPS.Text = "20 SPS / 800 s"
        Me.ToolTip1.SetToolTip(Me.CheckBox_20SPS, "Sampling rate is 20 samples per second, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "thus each 50 msec. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "T" & _
        "otal recording  time is 800 seconds.")
        Me.CheckBox_20SPS.UseVisualStyleBackColor = True
        '
        'TextBox_Data
        '
        Me.TextBox_Data.Location = New System.Drawing.Point(3, 290)
        Me.TextBox_Data.MaxLength = 120000
        Me.TextBox_Data.Multiline = True
        Me.TextBox_Data.Name = "TextBox_Data"
        Me.TextBox_Data.ReadOnly = True
        Me.TextBox_Data.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Data.Size = New System.Drawing.Size(221, 291)
        Me.TextBox_Data.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.TextBox_Data, "Text box to display the data." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Read only.")
        Me.TextBox_Data.WordWrap = False
        '
        'Label_SetupTime
        '
        Me.Label_SetupTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_SetupTime.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_SetupTime.Location = New System.Drawing.Point(-1, 166)
        Me.Label_SetupTime.Name = "Label_SetupTime"
        Me.Label_SetupTime.Size = New System.Drawing.Size(87, 13)
        Me.Label_SetupTime.TabIndex = 0
        Me.Label_SetupTime.Text = "SET-UP TIME"
        Me.Label_SetupTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_VEGA9
        '
        Me.Button_VEGA9.BackColor = System.Drawing.Color.Brown
        Me.Button_VEGA9.Enabled = False
        Me.Button_VEGA9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_VEGA9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_VEGA9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button_VEGA9.Location = New System.Drawing.Point(233, 61)
        Me.Button_VEGA9.Name = "Button_VEGA9"
        Me.Button_VEGA9.Size = New System.Drawing.Size(84, 48)
        Me.Button_VEGA9.TabIndex = 0
        Me.Button_VEGA9.TabStop = False
        Me.Button_VEGA9.Text = "MAV IS NOT CONNECTED"
        Me.Button_VEGA9.UseVisualStyleBackColor = False
        '
        'Label_SettingAltimeter
        '
        Me.Label_SettingAltimeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_SettingAltimeter.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_SettingAltimeter.Location = New System.Drawing.Point(3, 117)
        Me.Label_SettingAltimeter.Name = "Label_SettingAltimeter"
        Me.Label_SettingAltimeter.Size = New System.Drawing.Size(221, 20)
        Me.Label_SettingAltimeter.TabIndex = 0
        Me.Label_SettingAltimeter.Text = "SETTINGS ALTIMETER"
        Me.Label_SettingAltimeter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label25.Location = New System.Drawing.Point(324, 67)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Filter1="
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar_Main
        '
        Me.ProgressBar_Main.Location = New System.Drawing.Point(875, 88)
        Me.ProgressBar_Main.Name = "ProgressBar_Main"
        Me.ProgressBar_Main.Size = New System.Drawing.Size(125, 23)
        Me.ProgressBar_Main.Step = 20
        Me.ProgressBar_Main.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar_Main.TabIndex = 0
        '
        'Label_DeviceID
        '
        Me.Label_DeviceID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_DeviceID.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_DeviceID.Location = New System.Drawing.Point(-1, 191)
        Me.Label_DeviceID.Name = "Label_DeviceID"
        Me.Label_DeviceID.Size = New System.Drawing.Size(80, 13)
        Me.Label_DeviceID.TabIndex = 0
        Me.Label_DeviceID.Text = "DEVICE ID"
        Me.Label_DeviceID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape10, Me.RectangleShape8, Me.RectangleShape7, Me.RectangleShape6, Me.RectangleShape5, Me.RectangleShape4, Me.RectangleShape3, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1007, 614)
        Me.ShapeContainer1.TabIndex = 51
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape10
        '
        Me.RectangleShape10.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape10.Location = New System.Drawing.Point(321, 58)
        Me.RectangleShape10.Name = "RectangleShape10"
        Me.RectangleShape10.Size = New System.Drawing.Size(190, 56)
        '
        'RectangleShape8
        '
        Me.RectangleShape8.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape8.Location = New System.Drawing.Point(511, -1)
        Me.RectangleShape8.Name = "RectangleShape8"
        Me.RectangleShape8.Size = New System.Drawing.Size(492, 115)
        '
        'RectangleShape7
        '
        Me.RectangleShape7.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape7.Location = New System.Drawing.Point(511, -2)
        Me.RectangleShape7.Name = "RectangleShape7"
        Me.RectangleShape7.Size = New System.Drawing.Size(492, 86)
        '
        'RectangleShape6
        '
        Me.RectangleShape6.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape6.Location = New System.Drawing.Point(227, -3)
        Me.RectangleShape6.Name = "RectangleShape6"
        Me.RectangleShape6.Size = New System.Drawing.Size(94, 117)
        '
        'RectangleShape5
        '
        Me.RectangleShape5.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape5.Location = New System.Drawing.Point(321, -1)
        Me.RectangleShape5.Name = "RectangleShape5"
        Me.RectangleShape5.Size = New System.Drawing.Size(190, 115)
        '
        'RectangleShape4
        '
        Me.RectangleShape4.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape4.Location = New System.Drawing.Point(-1, 583)
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Size = New System.Drawing.Size(228, 28)
        '
        'RectangleShape3
        '
        Me.RectangleShape3.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape3.Location = New System.Drawing.Point(-1, 211)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(228, 76)
        '
        'RectangleShape2
        '
        Me.RectangleShape2.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape2.Location = New System.Drawing.Point(-1, -1)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(228, 115)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape1.Location = New System.Drawing.Point(-2, -3)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(229, 614)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(415, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Filter2="
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Location = New System.Drawing.Point(415, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Filter3="
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'Label_times
        '
        Me.Label_times.AutoSize = True
        Me.Label_times.BackColor = System.Drawing.SystemColors.Info
        Me.Label_times.Location = New System.Drawing.Point(937, 587)
        Me.Label_times.Name = "Label_times"
        Me.Label_times.Size = New System.Drawing.Size(56, 13)
        Me.Label_times.TabIndex = 34
        Me.Label_times.Text = "Time (sec)"
        '
        'TextBox_Notes
        '
        Me.TextBox_Notes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBox_Notes.Location = New System.Drawing.Point(3, 216)
        Me.TextBox_Notes.Multiline = True
        Me.TextBox_Notes.Name = "TextBox_Notes"
        Me.TextBox_Notes.Size = New System.Drawing.Size(221, 68)
        Me.TextBox_Notes.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.TextBox_Notes, "Use this place to enter your notes." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Usef" & _
        "ul when making screenshots, also if you are " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "processing a raw file, it will be written in the file header.")
        Me.TextBox_Notes.WaterMarkColor = System.Drawing.Color.Silver
        Me.TextBox_Notes.WaterMarkText = "PLACE FOR YOUR NOTES"
        '
        'GARVEVEL_APP
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(1007, 614)
        Me.Controls.Add(Me.Label_times)
        Me.Controls.Add(Me.CheckBox_20SPS)
        Me.Controls.Add(Me.CheckBox_40SPS)
        Me.Controls.Add(Me.TextBox_Notes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_FilterAcceleration)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_FilterSpeed)
        Me.Controls.Add(Me.Button_INT)
        Me.Controls.Add(Me.Button_BG)
        Me.Controls.Add(Me.Button_EN)
        Me.Controls.Add(Me.TextBox_DeviceID)
        Me.Controls.Add(Me.Label_DeviceID)
        Me.Controls.Add(Me.Button_Disconnect)
        Me.Controls.Add(Me.ProgressBar_Main)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TextBox_FilterFactor)
        Me.Controls.Add(Me.Button_ResetAll)
        Me.Controls.Add(Me.CheckBox_TestMode)
        Me.Controls.Add(Me.TextBox_Data)
        Me.Controls.Add(Me.Label_SettingAltimeter)
        Me.Controls.Add(Me.Button_Screenshot)
        Me.Controls.Add(Me.Button_VEGA9)
        Me.Controls.Add(Me.TextBox_SetupTime)
        Me.Controls.Add(Me.Label_SetupTime)
        Me.Controls.Add(Me.Label_Vasc)
        Me.Controls.Add(Me.Label_Gmax)
        Me.Controls.Add(Me.Label_Tdes)
        Me.Controls.Add(Me.Label_Vmas)
        Me.Controls.Add(Me.Label_Tasc)
        Me.Controls.Add(Me.Label_ALvma)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label_ALmax)
        Me.Controls.Add(Me.Label_Vdes)
        Me.Controls.Add(Me.TextBox_Xmin)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Button_PLOT)
        Me.Controls.Add(Me.Label_Gavg)
        Me.Controls.Add(Me.Label_Vmde)
        Me.Controls.Add(Me.TextBox_Xmax)
        Me.Controls.Add(Me.TextBox_Ymax)
        Me.Controls.Add(Me.Label_ALgma)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TextBox_Ymin)
        Me.Controls.Add(Me.Label_Tgmax)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.RadioButton_Main)
        Me.Controls.Add(Me.Label_Status1)
        Me.Controls.Add(Me.Button_Apply)
        Me.Controls.Add(Me.Button_ReadStop)
        Me.Controls.Add(Me.Label_MainMenu)
        Me.Controls.Add(Me.RadioButton_OpenFile)
        Me.Controls.Add(Me.RadioButton_FormatMemory)
        Me.Controls.Add(Me.RadioButton_DownloadMemory)
        Me.Controls.Add(Me.RadioButton_Settings)
        Me.Controls.Add(Me.Button_USB)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(Resources1.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1920, 1080)
        Me.MinimumSize = New System.Drawing.Size(1023, 651)
        Me.Name = "GARVEVEL_APP"
        Me.Text = "GARVEVEL MAV - MICRO ALTIMETER VEGA - John Sample 2018 © (FOR NONPROFIT US" & _
    "E ONLY)"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Chart_ALT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.Chart_SIG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.Chart_PRE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.Chart_VEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.Chart_ACC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.Chart_TMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
