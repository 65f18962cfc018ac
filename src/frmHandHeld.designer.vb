Partial Class frmHandHeld
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHandHeld))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cmbDeviceList = New System.Windows.Forms.ComboBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me._StatusbarText = New System.Windows.Forms.ToolStripStatusLabel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.cmb_ResponseTime = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.cmb_tCL1 = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblNofEvents = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbAddress = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BW = New System.ComponentModel.BackgroundWorker
        Me.txt_CalEmiss = New System.Windows.Forms.TextBox
        Me.BW1 = New System.ComponentModel.BackgroundWorker
        Me.XPPanel_MainGroup = New UIComponents.XPPanelGroup
        Me.XpPanel6_communication = New UIComponents.XPPanel(98)
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.Label27 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btn_Connect = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmbComPort = New System.Windows.Forms.ComboBox
        Me.XpPanel2_GenPara = New UIComponents.XPPanel(271)
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.txt_emiss = New System.Windows.Forms.NumericUpDown
        Me.lblemissivity = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.cmbUnit = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txt_modelno = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txt_basicrange = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txt_srno = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txt_swver = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_inttemp = New System.Windows.Forms.TextBox
        Me.cmb_PickerHolder = New System.Windows.Forms.ComboBox
        Me.zg_recordview = New ZedGraph.ZedGraphControl
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdBack = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.rdSaveEvents = New System.Windows.Forms.RadioButton
        Me.rdShowData = New System.Windows.Forms.RadioButton
        Me.rdShowGraph = New System.Windows.Forms.RadioButton
        Me.XpPanel1 = New UIComponents.XPPanel(549)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.rdClearMem = New System.Windows.Forms.RadioButton
        Me.rdShowEvents = New System.Windows.Forms.RadioButton
        Me.rdSaveallEvents = New System.Windows.Forms.RadioButton
        Me.Button5 = New System.Windows.Forms.Button
        Me.XpPanel2 = New UIComponents.XPPanel(600)
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.XPPanel_MainGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XPPanel_MainGroup.SuspendLayout()
        Me.XpPanel6_communication.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.XpPanel2_GenPara.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.txt_emiss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.XpPanel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbDeviceList
        '
        Me.cmbDeviceList.FormattingEnabled = True
        Me.cmbDeviceList.Location = New System.Drawing.Point(142, 529)
        Me.cmbDeviceList.Name = "cmbDeviceList"
        Me.cmbDeviceList.Size = New System.Drawing.Size(65, 21)
        Me.cmbDeviceList.TabIndex = 9
        Me.cmbDeviceList.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusbarText})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 727)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1370, 22)
        Me.StatusStrip1.TabIndex = 14
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        '_StatusbarText
        '
        Me._StatusbarText.Name = "_StatusbarText"
        Me._StatusbarText.Size = New System.Drawing.Size(0, 17)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cmb_ResponseTime
        '
        Me.cmb_ResponseTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.cmb_ResponseTime.DropDownHeight = 80
        Me.cmb_ResponseTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ResponseTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmb_ResponseTime.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_ResponseTime.FormattingEnabled = True
        Me.cmb_ResponseTime.IntegralHeight = False
        Me.cmb_ResponseTime.Location = New System.Drawing.Point(114, 444)
        Me.cmb_ResponseTime.Margin = New System.Windows.Forms.Padding(0)
        Me.cmb_ResponseTime.Name = "cmb_ResponseTime"
        Me.cmb_ResponseTime.Size = New System.Drawing.Size(93, 24)
        Me.cmb_ResponseTime.TabIndex = 4
        Me.cmb_ResponseTime.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 482)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Response time"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'Label31
        '
        Me.Label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(4, 55)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(93, 26)
        Me.Label31.TabIndex = 111
        Me.Label31.Text = "Clear Time (tCL)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_tCL1
        '
        Me.cmb_tCL1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.cmb_tCL1.DropDownHeight = 80
        Me.cmb_tCL1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_tCL1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmb_tCL1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_tCL1.FormattingEnabled = True
        Me.cmb_tCL1.IntegralHeight = False
        Me.cmb_tCL1.Items.AddRange(New Object() {"Off", "0.01 s", "0.05 s", "0.25 s", "1 s", "5 s", "25 s", "Auto"})
        Me.cmb_tCL1.Location = New System.Drawing.Point(101, 55)
        Me.cmb_tCL1.Margin = New System.Windows.Forms.Padding(0)
        Me.cmb_tCL1.Name = "cmb_tCL1"
        Me.cmb_tCL1.Size = New System.Drawing.Size(93, 24)
        Me.cmb_tCL1.TabIndex = 112
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.lblNofEvents)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbAddress)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(291, -1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(325, 40)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'lblNofEvents
        '
        Me.lblNofEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNofEvents.ForeColor = System.Drawing.Color.Red
        Me.lblNofEvents.Location = New System.Drawing.Point(219, 9)
        Me.lblNofEvents.Name = "lblNofEvents"
        Me.lblNofEvents.Size = New System.Drawing.Size(98, 28)
        Me.lblNofEvents.TabIndex = 0
        Me.lblNofEvents.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(197, 254)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(157, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Processing ..........."
        Me.Label4.Visible = False
        '
        'cmbAddress
        '
        Me.cmbAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.cmbAddress.DropDownHeight = 80
        Me.cmbAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAddress.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAddress.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAddress.FormattingEnabled = True
        Me.cmbAddress.IntegralHeight = False
        Me.cmbAddress.Items.AddRange(New Object() {"4 -20 mA", "0 -20 mA", "0 -10 V"})
        Me.cmbAddress.Location = New System.Drawing.Point(63, 510)
        Me.cmbAddress.Margin = New System.Windows.Forms.Padding(0)
        Me.cmbAddress.Name = "cmbAddress"
        Me.cmbAddress.Size = New System.Drawing.Size(109, 24)
        Me.cmbAddress.TabIndex = 1
        Me.cmbAddress.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(196, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "No of Events  Present :--"
        Me.Label1.Visible = False
        '
        'txt_CalEmiss
        '
        Me.txt_CalEmiss.Location = New System.Drawing.Point(20, 16)
        Me.txt_CalEmiss.Name = "txt_CalEmiss"
        Me.txt_CalEmiss.Size = New System.Drawing.Size(100, 20)
        Me.txt_CalEmiss.TabIndex = 10
        Me.txt_CalEmiss.Visible = False
        '
        'BW1
        '
        Me.BW1.WorkerReportsProgress = True
        Me.BW1.WorkerSupportsCancellation = True
        '
        'XPPanel_MainGroup
        '
        Me.XPPanel_MainGroup.AutoScroll = True
        Me.XPPanel_MainGroup.BackColor = System.Drawing.Color.Transparent
        Me.XPPanel_MainGroup.Controls.Add(Me.XpPanel6_communication)
        Me.XPPanel_MainGroup.Controls.Add(Me.XpPanel2_GenPara)
        Me.XPPanel_MainGroup.Location = New System.Drawing.Point(4, 68)
        Me.XPPanel_MainGroup.Name = "XPPanel_MainGroup"
        Me.XPPanel_MainGroup.PanelGradient = CType(resources.GetObject("XPPanel_MainGroup.PanelGradient"), UIComponents.GradientColor)
        Me.XPPanel_MainGroup.Size = New System.Drawing.Size(223, 403)
        Me.XPPanel_MainGroup.TabIndex = 11
        '
        'XpPanel6_communication
        '
        Me.XpPanel6_communication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XpPanel6_communication.AnimationRate = 2
        Me.XpPanel6_communication.BackColor = System.Drawing.Color.Transparent
        Me.XpPanel6_communication.Caption = "Communication"
        Me.XpPanel6_communication.CaptionCornerType = CType((UIComponents.CornerType.TopLeft Or UIComponents.CornerType.TopRight), UIComponents.CornerType)
        Me.XpPanel6_communication.CaptionGradient.End = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.XpPanel6_communication.CaptionGradient.Start = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.XpPanel6_communication.CaptionGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XpPanel6_communication.CaptionUnderline = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XpPanel6_communication.Controls.Add(Me.TableLayoutPanel6)
        Me.XpPanel6_communication.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XpPanel6_communication.ForeColor = System.Drawing.SystemColors.WindowText
        Me.XpPanel6_communication.HorzAlignment = System.Drawing.StringAlignment.Near
        Me.XpPanel6_communication.ImageItems.ImageSet = Nothing
        Me.XpPanel6_communication.Location = New System.Drawing.Point(8, 287)
        Me.XpPanel6_communication.Name = "XpPanel6_communication"
        Me.XpPanel6_communication.PanelGradient.End = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.XpPanel6_communication.PanelGradient.Start = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.XpPanel6_communication.PanelGradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.XpPanel6_communication.Size = New System.Drawing.Size(207, 98)
        Me.XpPanel6_communication.TabIndex = 7
        Me.XpPanel6_communication.TextColors.Foreground = System.Drawing.Color.White
        Me.XpPanel6_communication.TextHighlightColors.Foreground = System.Drawing.Color.White
        Me.XpPanel6_communication.VertAlignment = System.Drawing.StringAlignment.Center
        Me.XpPanel6_communication.XPPanelStyle = UIComponents.XPPanelStyle.Recessed
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoScroll = True
        Me.TableLayoutPanel6.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.5!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.5!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label27, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ToolStrip1, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbComPort, 1, 0)
        Me.TableLayoutPanel6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TableLayoutPanel6.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(1, 33)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(201, 56)
        Me.TableLayoutPanel6.TabIndex = 6
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(4, 4)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(82, 16)
        Me.Label27.TabIndex = 110
        Me.Label27.Text = "Com-Port"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_Connect, Me.ToolStripSeparator1})
        Me.ToolStrip1.Location = New System.Drawing.Point(90, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(106, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_Connect
        '
        Me.btn_Connect.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Connect.Image = CType(resources.GetObject("btn_Connect.Image"), System.Drawing.Image)
        Me.btn_Connect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Connect.Name = "btn_Connect"
        Me.btn_Connect.Size = New System.Drawing.Size(88, 22)
        Me.btn_Connect.Text = "Connect"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmbComPort
        '
        Me.cmbComPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.cmbComPort.DropDownHeight = 80
        Me.cmbComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbComPort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbComPort.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbComPort.FormattingEnabled = True
        Me.cmbComPort.IntegralHeight = False
        Me.cmbComPort.Location = New System.Drawing.Point(90, 1)
        Me.cmbComPort.Margin = New System.Windows.Forms.Padding(0)
        Me.cmbComPort.Name = "cmbComPort"
        Me.cmbComPort.Size = New System.Drawing.Size(104, 21)
        Me.cmbComPort.TabIndex = 0
        '
        'XpPanel2_GenPara
        '
        Me.XpPanel2_GenPara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XpPanel2_GenPara.AnimationRate = 2
        Me.XpPanel2_GenPara.AutoScrollMargin = New System.Drawing.Size(5, 0)
        Me.XpPanel2_GenPara.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.XpPanel2_GenPara.BackColor = System.Drawing.Color.Transparent
        Me.XpPanel2_GenPara.Caption = "Parameters"
        Me.XpPanel2_GenPara.CaptionCornerType = CType((UIComponents.CornerType.TopLeft Or UIComponents.CornerType.TopRight), UIComponents.CornerType)
        Me.XpPanel2_GenPara.CaptionGradient.End = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.XpPanel2_GenPara.CaptionGradient.Start = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.XpPanel2_GenPara.CaptionGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XpPanel2_GenPara.CaptionUnderline = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XpPanel2_GenPara.Controls.Add(Me.TableLayoutPanel2)
        Me.XpPanel2_GenPara.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XpPanel2_GenPara.ForeColor = System.Drawing.SystemColors.WindowText
        Me.XpPanel2_GenPara.HorzAlignment = System.Drawing.StringAlignment.Near
        Me.XpPanel2_GenPara.ImageItems.ImageSet = Nothing
        Me.XpPanel2_GenPara.IsFixedHeight = True
        Me.XpPanel2_GenPara.Location = New System.Drawing.Point(8, 8)
        Me.XpPanel2_GenPara.Name = "XpPanel2_GenPara"
        Me.XpPanel2_GenPara.PanelGradient.End = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.XpPanel2_GenPara.PanelGradient.Start = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.XpPanel2_GenPara.PanelGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XpPanel2_GenPara.Size = New System.Drawing.Size(207, 271)
        Me.XpPanel2_GenPara.TabIndex = 6
        Me.XpPanel2_GenPara.TextColors.Foreground = System.Drawing.Color.White
        Me.XpPanel2_GenPara.TextHighlightColors.Foreground = System.Drawing.Color.White
        Me.XpPanel2_GenPara.VertAlignment = System.Drawing.StringAlignment.Center
        Me.XpPanel2_GenPara.XPPanelStyle = UIComponents.XPPanelStyle.Recessed
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.txt_emiss, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblemissivity, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label29, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbUnit, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmb_tCL1, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label31, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label28, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txt_modelno, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label24, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txt_basicrange, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label23, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txt_srno, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label26, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txt_swver, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txt_inttemp, 1, 7)
        Me.TableLayoutPanel2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(1, 33)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 9
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(201, 238)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'txt_emiss
        '
        Me.txt_emiss.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.txt_emiss.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_emiss.DecimalPlaces = 2
        Me.txt_emiss.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_emiss.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.txt_emiss.Location = New System.Drawing.Point(104, 4)
        Me.txt_emiss.Name = "txt_emiss"
        Me.txt_emiss.Size = New System.Drawing.Size(93, 19)
        Me.txt_emiss.TabIndex = 94
        '
        'lblemissivity
        '
        Me.lblemissivity.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblemissivity.AutoSize = True
        Me.lblemissivity.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblemissivity.Location = New System.Drawing.Point(4, 6)
        Me.lblemissivity.Name = "lblemissivity"
        Me.lblemissivity.Size = New System.Drawing.Size(93, 16)
        Me.lblemissivity.TabIndex = 1
        Me.lblemissivity.Text = "Emissivity"
        Me.lblemissivity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(4, 33)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(93, 16)
        Me.Label29.TabIndex = 97
        Me.Label29.Text = "Unit"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbUnit
        '
        Me.cmbUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.cmbUnit.DropDownHeight = 80
        Me.cmbUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbUnit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUnit.FormattingEnabled = True
        Me.cmbUnit.IntegralHeight = False
        Me.cmbUnit.Items.AddRange(New Object() {"°C", "°F"})
        Me.cmbUnit.Location = New System.Drawing.Point(101, 28)
        Me.cmbUnit.Margin = New System.Windows.Forms.Padding(0)
        Me.cmbUnit.Name = "cmbUnit"
        Me.cmbUnit.Size = New System.Drawing.Size(93, 24)
        Me.cmbUnit.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(4, 86)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(93, 16)
        Me.Label28.TabIndex = 108
        Me.Label28.Text = "Model"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_modelno
        '
        Me.txt_modelno.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.txt_modelno.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_modelno.Enabled = False
        Me.txt_modelno.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_modelno.ForeColor = System.Drawing.Color.Black
        Me.txt_modelno.Location = New System.Drawing.Point(104, 85)
        Me.txt_modelno.Multiline = True
        Me.txt_modelno.Name = "txt_modelno"
        Me.txt_modelno.Size = New System.Drawing.Size(93, 19)
        Me.txt_modelno.TabIndex = 116
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(4, 112)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(93, 16)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Basic range"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_basicrange
        '
        Me.txt_basicrange.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.txt_basicrange.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_basicrange.Enabled = False
        Me.txt_basicrange.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_basicrange.ForeColor = System.Drawing.Color.Black
        Me.txt_basicrange.Location = New System.Drawing.Point(104, 111)
        Me.txt_basicrange.Multiline = True
        Me.txt_basicrange.Name = "txt_basicrange"
        Me.txt_basicrange.Size = New System.Drawing.Size(93, 18)
        Me.txt_basicrange.TabIndex = 117
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(4, 139)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(93, 16)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Serial number"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_srno
        '
        Me.txt_srno.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.txt_srno.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_srno.Enabled = False
        Me.txt_srno.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_srno.ForeColor = System.Drawing.Color.Black
        Me.txt_srno.Location = New System.Drawing.Point(104, 137)
        Me.txt_srno.Multiline = True
        Me.txt_srno.Name = "txt_srno"
        Me.txt_srno.Size = New System.Drawing.Size(93, 19)
        Me.txt_srno.TabIndex = 118
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(4, 166)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(93, 16)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "FW Version"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_swver
        '
        Me.txt_swver.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.txt_swver.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_swver.Enabled = False
        Me.txt_swver.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_swver.ForeColor = System.Drawing.Color.Black
        Me.txt_swver.Location = New System.Drawing.Point(104, 164)
        Me.txt_swver.Multiline = True
        Me.txt_swver.Name = "txt_swver"
        Me.txt_swver.Size = New System.Drawing.Size(93, 19)
        Me.txt_swver.TabIndex = 119
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 189)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 18)
        Me.Label3.TabIndex = 114
        Me.Label3.Text = "Internal Temp"
        '
        'txt_inttemp
        '
        Me.txt_inttemp.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.txt_inttemp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_inttemp.Enabled = False
        Me.txt_inttemp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_inttemp.ForeColor = System.Drawing.Color.Black
        Me.txt_inttemp.Location = New System.Drawing.Point(104, 192)
        Me.txt_inttemp.Multiline = True
        Me.txt_inttemp.Name = "txt_inttemp"
        Me.txt_inttemp.Size = New System.Drawing.Size(93, 17)
        Me.txt_inttemp.TabIndex = 120
        '
        'cmb_PickerHolder
        '
        Me.cmb_PickerHolder.FormattingEnabled = True
        Me.cmb_PickerHolder.Location = New System.Drawing.Point(12, 529)
        Me.cmb_PickerHolder.Name = "cmb_PickerHolder"
        Me.cmb_PickerHolder.Size = New System.Drawing.Size(121, 21)
        Me.cmb_PickerHolder.TabIndex = 15
        Me.cmb_PickerHolder.Visible = False
        '
        'zg_recordview
        '
        Me.zg_recordview.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.zg_recordview.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.zg_recordview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.zg_recordview.IsShowHScrollBar = True
        Me.zg_recordview.Location = New System.Drawing.Point(12, 49)
        Me.zg_recordview.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.zg_recordview.Name = "zg_recordview"
        Me.zg_recordview.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.zg_recordview.ScrollGrace = 0
        Me.zg_recordview.ScrollMaxX = 0
        Me.zg_recordview.ScrollMaxY = 0
        Me.zg_recordview.ScrollMaxY2 = 0
        Me.zg_recordview.ScrollMinX = 0
        Me.zg_recordview.ScrollMinY = 0
        Me.zg_recordview.ScrollMinY2 = 0
        Me.zg_recordview.Size = New System.Drawing.Size(731, 509)
        Me.zg_recordview.TabIndex = 16
        Me.zg_recordview.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdBack)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.rdSaveEvents)
        Me.GroupBox2.Controls.Add(Me.rdShowData)
        Me.GroupBox2.Controls.Add(Me.rdShowGraph)
        Me.GroupBox2.Controls.Add(Me.XpPanel1)
        Me.GroupBox2.Location = New System.Drawing.Point(225, 55)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(856, 600)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        '
        'rdBack
        '
        Me.rdBack.AutoSize = True
        Me.rdBack.Enabled = False
        Me.rdBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdBack.ForeColor = System.Drawing.Color.Navy
        Me.rdBack.Location = New System.Drawing.Point(554, 17)
        Me.rdBack.Name = "rdBack"
        Me.rdBack.Size = New System.Drawing.Size(96, 20)
        Me.rdBack.TabIndex = 150
        Me.rdBack.TabStop = True
        Me.rdBack.Text = "Numerical"
        Me.rdBack.UseVisualStyleBackColor = True
        Me.rdBack.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Crimson
        Me.Label5.Location = New System.Drawing.Point(16, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(297, 23)
        Me.Label5.TabIndex = 149
        Me.Label5.Text = "Label5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label5.Visible = False
        '
        'rdSaveEvents
        '
        Me.rdSaveEvents.AutoSize = True
        Me.rdSaveEvents.Enabled = False
        Me.rdSaveEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdSaveEvents.ForeColor = System.Drawing.Color.Navy
        Me.rdSaveEvents.Location = New System.Drawing.Point(656, 17)
        Me.rdSaveEvents.Name = "rdSaveEvents"
        Me.rdSaveEvents.Size = New System.Drawing.Size(187, 20)
        Me.rdSaveEvents.TabIndex = 150
        Me.rdSaveEvents.TabStop = True
        Me.rdSaveEvents.Text = "Save Blockwise Events"
        Me.rdSaveEvents.UseVisualStyleBackColor = True
        Me.rdSaveEvents.Visible = False
        '
        'rdShowData
        '
        Me.rdShowData.Enabled = False
        Me.rdShowData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdShowData.ForeColor = System.Drawing.Color.Navy
        Me.rdShowData.Location = New System.Drawing.Point(368, 17)
        Me.rdShowData.Name = "rdShowData"
        Me.rdShowData.Size = New System.Drawing.Size(69, 20)
        Me.rdShowData.TabIndex = 149
        Me.rdShowData.TabStop = True
        Me.rdShowData.Text = "Data"
        Me.rdShowData.UseVisualStyleBackColor = True
        Me.rdShowData.Visible = False
        '
        'rdShowGraph
        '
        Me.rdShowGraph.AutoSize = True
        Me.rdShowGraph.Enabled = False
        Me.rdShowGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdShowGraph.ForeColor = System.Drawing.Color.Navy
        Me.rdShowGraph.Location = New System.Drawing.Point(445, 17)
        Me.rdShowGraph.Name = "rdShowGraph"
        Me.rdShowGraph.Size = New System.Drawing.Size(111, 20)
        Me.rdShowGraph.TabIndex = 148
        Me.rdShowGraph.TabStop = True
        Me.rdShowGraph.Text = "Graph Mode"
        Me.rdShowGraph.UseVisualStyleBackColor = True
        Me.rdShowGraph.Visible = False
        '
        'XpPanel1
        '
        Me.XpPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XpPanel1.AnimationRate = 0
        Me.XpPanel1.BackColor = System.Drawing.Color.Transparent
        Me.XpPanel1.Caption = "Data Details"
        Me.XpPanel1.CaptionCornerType = CType((UIComponents.CornerType.TopLeft Or UIComponents.CornerType.TopRight), UIComponents.CornerType)
        Me.XpPanel1.CaptionGradient.End = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.XpPanel1.CaptionGradient.Start = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.XpPanel1.CaptionGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XpPanel1.CaptionUnderline = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XpPanel1.Controls.Add(Me.DataGridView1)
        Me.XpPanel1.Controls.Add(Me.DataGridView2)
        Me.XpPanel1.Controls.Add(Me.zg_recordview)
        Me.XpPanel1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XpPanel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.XpPanel1.HorzAlignment = System.Drawing.StringAlignment.Near
        Me.XpPanel1.ImageItems.ImageSet = Nothing
        Me.XpPanel1.IsFixedHeight = True
        Me.XpPanel1.Location = New System.Drawing.Point(11, 42)
        Me.XpPanel1.Name = "XpPanel1"
        Me.XpPanel1.PanelGradient.End = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.XpPanel1.PanelGradient.Start = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.XpPanel1.PanelGradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.XpPanel1.Size = New System.Drawing.Size(759, 549)
        Me.XpPanel1.TabIndex = 8
        Me.XpPanel1.TextColors.Foreground = System.Drawing.Color.White
        Me.XpPanel1.TextHighlightColors.Foreground = System.Drawing.Color.White
        Me.XpPanel1.VertAlignment = System.Drawing.StringAlignment.Center
        Me.XpPanel1.XPPanelStyle = UIComponents.XPPanelStyle.Recessed
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 41)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridView1.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(700, 455)
        Me.DataGridView1.TabIndex = 147
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.DataGridView2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(12, 45)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView2.RowsDefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridView2.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(700, 455)
        Me.DataGridView2.TabIndex = 146
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.DarkOrchid
        Me.ProgressBar1.Location = New System.Drawing.Point(126, 651)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1013, 29)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 148
        '
        'rdClearMem
        '
        Me.rdClearMem.AutoSize = True
        Me.rdClearMem.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdClearMem.ForeColor = System.Drawing.Color.Navy
        Me.rdClearMem.Location = New System.Drawing.Point(774, 14)
        Me.rdClearMem.Name = "rdClearMem"
        Me.rdClearMem.Size = New System.Drawing.Size(136, 24)
        Me.rdClearMem.TabIndex = 151
        Me.rdClearMem.TabStop = True
        Me.rdClearMem.Text = "Clear Memory"
        Me.rdClearMem.UseVisualStyleBackColor = True
        '
        'rdShowEvents
        '
        Me.rdShowEvents.AutoSize = True
        Me.rdShowEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdShowEvents.ForeColor = System.Drawing.Color.Navy
        Me.rdShowEvents.Location = New System.Drawing.Point(630, 14)
        Me.rdShowEvents.Name = "rdShowEvents"
        Me.rdShowEvents.Size = New System.Drawing.Size(131, 24)
        Me.rdShowEvents.TabIndex = 152
        Me.rdShowEvents.TabStop = True
        Me.rdShowEvents.Text = "Show Events"
        Me.rdShowEvents.UseVisualStyleBackColor = True
        '
        'rdSaveallEvents
        '
        Me.rdSaveallEvents.AutoSize = True
        Me.rdSaveallEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdSaveallEvents.ForeColor = System.Drawing.Color.Navy
        Me.rdSaveallEvents.Location = New System.Drawing.Point(925, 14)
        Me.rdSaveallEvents.Name = "rdSaveallEvents"
        Me.rdSaveallEvents.Size = New System.Drawing.Size(132, 24)
        Me.rdSaveallEvents.TabIndex = 153
        Me.rdSaveallEvents.TabStop = True
        Me.rdSaveallEvents.Text = "Save Events "
        Me.rdSaveallEvents.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.White
        Me.Button5.Location = New System.Drawing.Point(1159, 32)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(79, 31)
        Me.Button5.TabIndex = 546
        Me.Button5.Text = "Ok"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'XpPanel2
        '
        Me.XpPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XpPanel2.AnimationRate = 2
        Me.XpPanel2.AutoScrollMargin = New System.Drawing.Size(5, 0)
        Me.XpPanel2.BackColor = System.Drawing.Color.Transparent
        Me.XpPanel2.Caption = "Pyrometer Data "
        Me.XpPanel2.CaptionCornerType = CType((UIComponents.CornerType.TopLeft Or UIComponents.CornerType.TopRight), UIComponents.CornerType)
        Me.XpPanel2.CaptionGradient.End = System.Drawing.Color.White
        Me.XpPanel2.CaptionGradient.Start = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.XpPanel2.CaptionGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XpPanel2.CaptionUnderline = System.Drawing.Color.Aqua
        Me.XpPanel2.Controls.Add(Me.Button5)
        Me.XpPanel2.Controls.Add(Me.ListView1)
        Me.XpPanel2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XpPanel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.XpPanel2.HorzAlignment = System.Drawing.StringAlignment.Near
        Me.XpPanel2.ImageItems.ImageSet = Nothing
        Me.XpPanel2.IsFixedHeight = True
        Me.XpPanel2.Location = New System.Drawing.Point(1111, 8)
        Me.XpPanel2.Name = "XpPanel2"
        Me.XpPanel2.PanelGradient.End = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.XpPanel2.PanelGradient.Start = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.XpPanel2.PanelGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XpPanel2.Size = New System.Drawing.Size(283, 600)
        Me.XpPanel2.TabIndex = 581
        Me.XpPanel2.TextColors.Foreground = System.Drawing.Color.White
        Me.XpPanel2.TextHighlightColors.Foreground = System.Drawing.Color.White
        Me.XpPanel2.VertAlignment = System.Drawing.StringAlignment.Center
        Me.XpPanel2.Visible = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListView1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(0, 32)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(504, 512)
        Me.ListView1.TabIndex = 567
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "S/No."
        Me.ColumnHeader1.Width = 54
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Block No."
        Me.ColumnHeader2.Width = 84
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Date"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 67
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Time"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 95
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Temperature"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 93
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Emissivity"
        Me.ColumnHeader6.Width = 105
        '
        'frmHandHeld
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1370, 749)
        Me.Controls.Add(Me.XpPanel2)
        Me.Controls.Add(Me.rdSaveallEvents)
        Me.Controls.Add(Me.rdShowEvents)
        Me.Controls.Add(Me.rdClearMem)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.cmbDeviceList)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txt_CalEmiss)
        Me.Controls.Add(Me.XPPanel_MainGroup)
        Me.Controls.Add(Me.cmb_PickerHolder)
        Me.Controls.Add(Me.cmb_ResponseTime)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmHandHeld"
        Me.Text = "PELNELIN Hand Held SW"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.XPPanel_MainGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XPPanel_MainGroup.ResumeLayout(False)
        Me.XpPanel6_communication.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.XpPanel2_GenPara.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.txt_emiss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.XpPanel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
