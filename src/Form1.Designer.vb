Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice. 
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea34 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend17 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series33 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series34 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series35 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series36 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea33 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend9 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series37 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series38 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series39 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series40 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend8 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series26 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series27 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series28 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series29 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea25 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea26 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea27 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series17 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea28 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea29 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series18 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series19 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series24 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series25 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea30 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend7 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series20 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series21 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series22 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series23 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Chart34 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ChartContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ChartCMZoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChartCMFullScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Chart33 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Chart32 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Chart31 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.lblCurrIso2 = New System.Windows.Forms.Label()
        Me.lblOverlay2 = New System.Windows.Forms.Label()
        Me.lblOverlay3 = New System.Windows.Forms.Label()
        Me.btnOverlay3 = New System.Windows.Forms.Button()
        Me.btnOverlay1 = New System.Windows.Forms.Button()
        Me.btnOverlay2 = New System.Windows.Forms.Button()
        Me.lblOverlay1 = New System.Windows.Forms.Label()
        Me.lblCurrIso1 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.cbLog_1 = New System.Windows.Forms.CheckBox()
        Me.PlotsXMax = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PlotsXMin = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Step1 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Chart21 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Chart22 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Chart23 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Chart24 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Chart25 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.EC11 = New System.Windows.Forms.NumericUpDown()
        Me.EC2 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.EC1 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PSDMax = New System.Windows.Forms.NumericUpDown()
        Me.cbLogScale = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PSDMin = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblValPeak = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblValStDev = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TrackBarLambda = New System.Windows.Forms.TrackBar()
        Me.UpDawnLambda = New System.Windows.Forms.NumericUpDown()
        Me.lblLambda = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lblIsoterm2 = New System.Windows.Forms.Label()
        Me.ButtonSolutionModel2 = New System.Windows.Forms.Button()
        Me.ButtonSolutionModel1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblIsoterm1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btn1Calculate = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.MainWizard = New System.Windows.Forms.TabControl()
        Me.Step0 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvUserData = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data1ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DataCMCopySelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataCMCopyAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataCMPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvUserData2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data2ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Data2CMCopySelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.Data2CMCopyAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.Data2CMPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataCMSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ButtonStartModel2 = New System.Windows.Forms.Button()
        Me.ButtonStartModel1 = New System.Windows.Forms.Button()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Step2 = New System.Windows.Forms.TabPage()
        Me.Step3 = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.gvResultTab2 = New System.Windows.Forms.DataGridView()
        Me.colll1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dcoll2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coll3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.gvResultTab1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gvResultTab11 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Info = New System.Windows.Forms.TabPage()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MMFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.MMFileNew2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MMFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.About1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenAnalysisFile = New System.Windows.Forms.OpenFileDialog()
        Me.OpenImportData = New System.Windows.Forms.OpenFileDialog()
        Me.ExportAnalysis = New System.Windows.Forms.SaveFileDialog()
        Me.ExportCSV = New System.Windows.Forms.SaveFileDialog()
        Me.SFD_PDF = New System.Windows.Forms.SaveFileDialog()
        Dim Panel11 As System.Windows.Forms.Panel
        Panel11 = New System.Windows.Forms.Panel()
        Panel11.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.Chart34, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ChartContextMenu.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.Chart33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.Chart32, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.Chart31, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.PlotsXMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlotsXMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.Step1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.Chart21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.Chart22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.Chart23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.Chart24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        CType(Me.Chart25, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.EC11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EC1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PSDMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSDMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TrackBarLambda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDawnLambda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.MainWizard.SuspendLayout()
        Me.Step0.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvUserData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Data1ContextMenu.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvUserData2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Data2ContextMenu.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Step2.SuspendLayout()
        Me.Step3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.gvResultTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.gvResultTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvResultTab11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Info.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel11
        '
        Panel11.Controls.Add(Me.Panel14)
        Panel11.Controls.Add(Me.Panel1)
        Panel11.Controls.Add(Me.Panel13)
        Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Panel11.Location = New System.Drawing.Point(2, 2)
        Panel11.Margin = New System.Windows.Forms.Padding(2)
        Panel11.Name = "Panel11"
        Panel11.Size = New System.Drawing.Size(1111, 601)
        Panel11.TabIndex = 29
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(232, 45)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(879, 556)
        Me.Panel14.TabIndex = 27
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox9, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox8, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox7, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox6, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(879, 556)
        Me.TableLayoutPanel1.TabIndex = 24
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Chart34)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox9.Location = New System.Drawing.Point(447, 313)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox9.Size = New System.Drawing.Size(424, 235)
        Me.GroupBox9.TabIndex = 33
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = " Cumulative Surface Area "
        '
        'Chart34
        '
        ChartArea34.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea34.AxisX.LabelStyle.Format = "{0}"
        ChartArea34.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea34.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea34.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea34.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea34.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea34.Name = "ChartArea1"
        Me.Chart34.ChartAreas.Add(ChartArea34)
        Me.Chart34.ContextMenuStrip = Me.ChartContextMenu
        Me.Chart34.Dock = System.Windows.Forms.DockStyle.Fill
        Legend17.Name = "Legend1"
        Me.Chart34.Legends.Add(Legend17)
        Me.Chart34.Location = New System.Drawing.Point(8, 21)
        Me.Chart34.Margin = New System.Windows.Forms.Padding(2)
        Me.Chart34.Name = "Chart34"
        Series33.BorderColor = System.Drawing.Color.Blue
        Series33.BorderWidth = 2
        Series33.ChartArea = "ChartArea1"
        Series33.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series33.Color = System.Drawing.Color.Blue
        Series33.IsVisibleInLegend = False
        Series33.Legend = "Legend1"
        Series33.Name = "Series1"
        Series34.BorderWidth = 2
        Series34.ChartArea = "ChartArea1"
        Series34.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series34.Color = System.Drawing.Color.Olive
        Series34.IsVisibleInLegend = False
        Series34.Legend = "Legend1"
        Series34.Name = "Series2"
        Series35.BorderWidth = 2
        Series35.ChartArea = "ChartArea1"
        Series35.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series35.Color = System.Drawing.Color.Purple
        Series35.IsVisibleInLegend = False
        Series35.Legend = "Legend1"
        Series35.Name = "Series3"
        Series36.BorderWidth = 2
        Series36.ChartArea = "ChartArea1"
        Series36.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series36.Color = System.Drawing.Color.Red
        Series36.IsVisibleInLegend = False
        Series36.Legend = "Legend1"
        Series36.Name = "Series4"
        Me.Chart34.Series.Add(Series33)
        Me.Chart34.Series.Add(Series34)
        Me.Chart34.Series.Add(Series35)
        Me.Chart34.Series.Add(Series36)
        Me.Chart34.Size = New System.Drawing.Size(408, 206)
        Me.Chart34.TabIndex = 27
        '
        'ChartContextMenu
        '
        Me.ChartContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChartCMZoom, Me.ChartCMFullScreen})
        Me.ChartContextMenu.Name = "ChartContextMenu"
        Me.ChartContextMenu.Size = New System.Drawing.Size(132, 48)
        '
        'ChartCMZoom
        '
        Me.ChartCMZoom.Name = "ChartCMZoom"
        Me.ChartCMZoom.Size = New System.Drawing.Size(131, 22)
        Me.ChartCMZoom.Text = "Zoom"
        '
        'ChartCMFullScreen
        '
        Me.ChartCMFullScreen.Name = "ChartCMFullScreen"
        Me.ChartCMFullScreen.Size = New System.Drawing.Size(131, 22)
        Me.ChartCMFullScreen.Text = "Full Screen"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Chart33)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Location = New System.Drawing.Point(8, 313)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox8.Size = New System.Drawing.Size(423, 235)
        Me.GroupBox8.TabIndex = 32
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = " Cumulative PSD "
        '
        'Chart33
        '
        ChartArea33.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea33.AxisX.LabelStyle.Format = "{0}"
        ChartArea33.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea33.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea33.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea33.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea33.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea33.Name = "ChartArea1"
        Me.Chart33.ChartAreas.Add(ChartArea33)
        Me.Chart33.ContextMenuStrip = Me.ChartContextMenu
        Me.Chart33.Dock = System.Windows.Forms.DockStyle.Fill
        Legend9.Name = "Legend1"
        Me.Chart33.Legends.Add(Legend9)
        Me.Chart33.Location = New System.Drawing.Point(8, 21)
        Me.Chart33.Margin = New System.Windows.Forms.Padding(2)
        Me.Chart33.Name = "Chart33"
        Series37.BorderColor = System.Drawing.Color.Blue
        Series37.BorderWidth = 2
        Series37.ChartArea = "ChartArea1"
        Series37.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series37.Color = System.Drawing.Color.Blue
        Series37.IsVisibleInLegend = False
        Series37.Legend = "Legend1"
        Series37.Name = "Series1"
        Series38.BorderWidth = 2
        Series38.ChartArea = "ChartArea1"
        Series38.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series38.Color = System.Drawing.Color.Olive
        Series38.IsVisibleInLegend = False
        Series38.Legend = "Legend1"
        Series38.Name = "Series2"
        Series39.BorderWidth = 2
        Series39.ChartArea = "ChartArea1"
        Series39.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series39.Color = System.Drawing.Color.Purple
        Series39.IsVisibleInLegend = False
        Series39.Legend = "Legend1"
        Series39.Name = "Series3"
        Series40.BorderWidth = 2
        Series40.ChartArea = "ChartArea1"
        Series40.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series40.Color = System.Drawing.Color.Red
        Series40.IsVisibleInLegend = False
        Series40.Legend = "Legend1"
        Series40.Name = "Series4"
        Me.Chart33.Series.Add(Series37)
        Me.Chart33.Series.Add(Series38)
        Me.Chart33.Series.Add(Series39)
        Me.Chart33.Series.Add(Series40)
        Me.Chart33.Size = New System.Drawing.Size(407, 206)
        Me.Chart33.TabIndex = 27
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Chart32)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(447, 8)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox7.Size = New System.Drawing.Size(424, 289)
        Me.GroupBox7.TabIndex = 31
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = " PSD Surface Area"
        '
        'Chart32
        '
        ChartArea3.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisX.LabelStyle.Format = "{0}"
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.Name = "ChartArea1"
        Me.Chart32.ChartAreas.Add(ChartArea3)
        Me.Chart32.ContextMenuStrip = Me.ChartContextMenu
        Me.Chart32.Dock = System.Windows.Forms.DockStyle.Fill
        Legend8.Name = "Legend1"
        Me.Chart32.Legends.Add(Legend8)
        Me.Chart32.Location = New System.Drawing.Point(8, 21)
        Me.Chart32.Margin = New System.Windows.Forms.Padding(2)
        Me.Chart32.Name = "Chart32"
        Series26.BorderColor = System.Drawing.Color.Blue
        Series26.BorderWidth = 2
        Series26.ChartArea = "ChartArea1"
        Series26.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series26.Color = System.Drawing.Color.Blue
        Series26.IsVisibleInLegend = False
        Series26.Legend = "Legend1"
        Series26.Name = "Series1"
        Series27.BorderWidth = 2
        Series27.ChartArea = "ChartArea1"
        Series27.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series27.Color = System.Drawing.Color.Olive
        Series27.IsVisibleInLegend = False
        Series27.Legend = "Legend1"
        Series27.Name = "Series2"
        Series28.BorderWidth = 2
        Series28.ChartArea = "ChartArea1"
        Series28.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series28.Color = System.Drawing.Color.Purple
        Series28.IsVisibleInLegend = False
        Series28.Legend = "Legend1"
        Series28.Name = "Series3"
        Series29.BorderWidth = 2
        Series29.ChartArea = "ChartArea1"
        Series29.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series29.Color = System.Drawing.Color.Red
        Series29.IsVisibleInLegend = False
        Series29.Legend = "Legend1"
        Series29.Name = "Series4"
        Me.Chart32.Series.Add(Series26)
        Me.Chart32.Series.Add(Series27)
        Me.Chart32.Series.Add(Series28)
        Me.Chart32.Series.Add(Series29)
        Me.Chart32.Size = New System.Drawing.Size(408, 260)
        Me.Chart32.TabIndex = 27
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Chart31)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox6.Size = New System.Drawing.Size(423, 289)
        Me.GroupBox6.TabIndex = 23
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = " PSD "
        '
        'Chart31
        '
        ChartArea25.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea25.AxisX.LabelStyle.Format = "{0}"
        ChartArea25.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea25.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea25.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea25.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea25.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea25.Name = "ChartArea1"
        Me.Chart31.ChartAreas.Add(ChartArea25)
        Me.Chart31.ContextMenuStrip = Me.ChartContextMenu
        Me.Chart31.Dock = System.Windows.Forms.DockStyle.Fill
        Legend3.Name = "Legend1"
        Me.Chart31.Legends.Add(Legend3)
        Me.Chart31.Location = New System.Drawing.Point(8, 21)
        Me.Chart31.Margin = New System.Windows.Forms.Padding(2)
        Me.Chart31.Name = "Chart31"
        Series5.BorderColor = System.Drawing.Color.Blue
        Series5.BorderWidth = 2
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Color = System.Drawing.Color.Blue
        Series5.IsVisibleInLegend = False
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Series6.BorderWidth = 2
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Color = System.Drawing.Color.Olive
        Series6.IsVisibleInLegend = False
        Series6.Legend = "Legend1"
        Series6.Name = "Series2"
        Series7.BorderWidth = 2
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.Color = System.Drawing.Color.Purple
        Series7.IsVisibleInLegend = False
        Series7.Legend = "Legend1"
        Series7.Name = "Series3"
        Series8.BorderWidth = 2
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.Color = System.Drawing.Color.Red
        Series8.IsVisibleInLegend = False
        Series8.Legend = "Legend1"
        Series8.Name = "Series4"
        Me.Chart31.Series.Add(Series5)
        Me.Chart31.Series.Add(Series6)
        Me.Chart31.Series.Add(Series7)
        Me.Chart31.Series.Add(Series8)
        Me.Chart31.Size = New System.Drawing.Size(407, 260)
        Me.Chart31.TabIndex = 27
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox11)
        Me.Panel1.Controls.Add(Me.GroupBox10)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 45)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 556)
        Me.Panel1.TabIndex = 26
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.lblCurrIso2)
        Me.GroupBox11.Controls.Add(Me.lblOverlay2)
        Me.GroupBox11.Controls.Add(Me.lblOverlay3)
        Me.GroupBox11.Controls.Add(Me.btnOverlay3)
        Me.GroupBox11.Controls.Add(Me.btnOverlay1)
        Me.GroupBox11.Controls.Add(Me.btnOverlay2)
        Me.GroupBox11.Controls.Add(Me.lblOverlay1)
        Me.GroupBox11.Controls.Add(Me.lblCurrIso1)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox11.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox11.Size = New System.Drawing.Size(211, 186)
        Me.GroupBox11.TabIndex = 26
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Legend"
        '
        'lblCurrIso2
        '
        Me.lblCurrIso2.AutoSize = True
        Me.lblCurrIso2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCurrIso2.ForeColor = System.Drawing.Color.Blue
        Me.lblCurrIso2.Location = New System.Drawing.Point(8, 46)
        Me.lblCurrIso2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCurrIso2.Name = "lblCurrIso2"
        Me.lblCurrIso2.Size = New System.Drawing.Size(48, 13)
        Me.lblCurrIso2.TabIndex = 13
        Me.lblCurrIso2.Text = "Current"
        '
        'lblOverlay2
        '
        Me.lblOverlay2.AutoSize = True
        Me.lblOverlay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOverlay2.ForeColor = System.Drawing.Color.Purple
        Me.lblOverlay2.Location = New System.Drawing.Point(33, 111)
        Me.lblOverlay2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOverlay2.Name = "lblOverlay2"
        Me.lblOverlay2.Size = New System.Drawing.Size(76, 13)
        Me.lblOverlay2.TabIndex = 12
        Me.lblOverlay2.Text = "Add Overlay"
        '
        'lblOverlay3
        '
        Me.lblOverlay3.AutoSize = True
        Me.lblOverlay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOverlay3.ForeColor = System.Drawing.Color.Red
        Me.lblOverlay3.Location = New System.Drawing.Point(33, 144)
        Me.lblOverlay3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOverlay3.Name = "lblOverlay3"
        Me.lblOverlay3.Size = New System.Drawing.Size(76, 13)
        Me.lblOverlay3.TabIndex = 11
        Me.lblOverlay3.Text = "Add Overlay"
        '
        'btnOverlay3
        '
        Me.btnOverlay3.Location = New System.Drawing.Point(11, 137)
        Me.btnOverlay3.Margin = New System.Windows.Forms.Padding(2)
        Me.btnOverlay3.Name = "btnOverlay3"
        Me.btnOverlay3.Size = New System.Drawing.Size(18, 27)
        Me.btnOverlay3.TabIndex = 10
        Me.btnOverlay3.Tag = "3"
        Me.btnOverlay3.Text = "+"
        Me.btnOverlay3.UseVisualStyleBackColor = True
        '
        'btnOverlay1
        '
        Me.btnOverlay1.Location = New System.Drawing.Point(11, 73)
        Me.btnOverlay1.Margin = New System.Windows.Forms.Padding(2)
        Me.btnOverlay1.Name = "btnOverlay1"
        Me.btnOverlay1.Size = New System.Drawing.Size(18, 27)
        Me.btnOverlay1.TabIndex = 9
        Me.btnOverlay1.Tag = "1"
        Me.btnOverlay1.Text = "+"
        Me.btnOverlay1.UseVisualStyleBackColor = True
        '
        'btnOverlay2
        '
        Me.btnOverlay2.Location = New System.Drawing.Point(11, 104)
        Me.btnOverlay2.Margin = New System.Windows.Forms.Padding(2)
        Me.btnOverlay2.Name = "btnOverlay2"
        Me.btnOverlay2.Size = New System.Drawing.Size(18, 27)
        Me.btnOverlay2.TabIndex = 8
        Me.btnOverlay2.Tag = "2"
        Me.btnOverlay2.Text = "+"
        Me.btnOverlay2.UseVisualStyleBackColor = True
        '
        'lblOverlay1
        '
        Me.lblOverlay1.AutoSize = True
        Me.lblOverlay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOverlay1.ForeColor = System.Drawing.Color.Olive
        Me.lblOverlay1.Location = New System.Drawing.Point(33, 80)
        Me.lblOverlay1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOverlay1.Name = "lblOverlay1"
        Me.lblOverlay1.Size = New System.Drawing.Size(76, 13)
        Me.lblOverlay1.TabIndex = 7
        Me.lblOverlay1.Text = "Add Overlay"
        '
        'lblCurrIso1
        '
        Me.lblCurrIso1.AutoSize = True
        Me.lblCurrIso1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCurrIso1.ForeColor = System.Drawing.Color.Blue
        Me.lblCurrIso1.Location = New System.Drawing.Point(8, 21)
        Me.lblCurrIso1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCurrIso1.Name = "lblCurrIso1"
        Me.lblCurrIso1.Size = New System.Drawing.Size(48, 13)
        Me.lblCurrIso1.TabIndex = 6
        Me.lblCurrIso1.Text = "Current"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.cbLog_1)
        Me.GroupBox10.Controls.Add(Me.PlotsXMax)
        Me.GroupBox10.Controls.Add(Me.Label3)
        Me.GroupBox10.Controls.Add(Me.PlotsXMin)
        Me.GroupBox10.Controls.Add(Me.Label8)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 198)
        Me.GroupBox10.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox10.Size = New System.Drawing.Size(211, 126)
        Me.GroupBox10.TabIndex = 25
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "PSD Scale"
        '
        'cbLog_1
        '
        Me.cbLog_1.AutoSize = True
        Me.cbLog_1.Location = New System.Drawing.Point(11, 89)
        Me.cbLog_1.Name = "cbLog_1"
        Me.cbLog_1.Size = New System.Drawing.Size(97, 17)
        Me.cbLog_1.TabIndex = 27
        Me.cbLog_1.Text = "PSD Log scale"
        Me.cbLog_1.UseVisualStyleBackColor = True
        '
        'PlotsXMax
        '
        Me.PlotsXMax.DecimalPlaces = 2
        Me.PlotsXMax.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PlotsXMax.Location = New System.Drawing.Point(87, 56)
        Me.PlotsXMax.Margin = New System.Windows.Forms.Padding(2)
        Me.PlotsXMax.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.PlotsXMax.Name = "PlotsXMax"
        Me.PlotsXMax.Size = New System.Drawing.Size(108, 20)
        Me.PlotsXMax.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 58)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "MAX"
        '
        'PlotsXMin
        '
        Me.PlotsXMin.DecimalPlaces = 2
        Me.PlotsXMin.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PlotsXMin.Location = New System.Drawing.Point(87, 23)
        Me.PlotsXMin.Margin = New System.Windows.Forms.Padding(2)
        Me.PlotsXMin.Name = "PlotsXMin"
        Me.PlotsXMin.Size = New System.Drawing.Size(108, 20)
        Me.PlotsXMin.TabIndex = 25
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 25)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "MIN"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel13.Controls.Add(Me.Label16)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(1111, 45)
        Me.Panel13.TabIndex = 25
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(15, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(135, 19)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Plots && Overlays"
        '
        'Step1
        '
        Me.Step1.Controls.Add(Me.Panel3)
        Me.Step1.Controls.Add(Me.Panel2)
        Me.Step1.Controls.Add(Me.Panel4)
        Me.Step1.Location = New System.Drawing.Point(4, 4)
        Me.Step1.Margin = New System.Windows.Forms.Padding(2)
        Me.Step1.Name = "Step1"
        Me.Step1.Padding = New System.Windows.Forms.Padding(2)
        Me.Step1.Size = New System.Drawing.Size(1115, 605)
        Me.Step1.TabIndex = 3
        Me.Step1.Text = "S o l u t i o n"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(234, 68)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(879, 535)
        Me.Panel3.TabIndex = 21
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox12, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox13, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox14, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox15, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox16, 2, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(879, 535)
        Me.TableLayoutPanel3.TabIndex = 15
        '
        'GroupBox12
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.GroupBox12, 2)
        Me.GroupBox12.Controls.Add(Me.Label21)
        Me.GroupBox12.Controls.Add(Me.Label20)
        Me.GroupBox12.Controls.Add(Me.Chart21)
        Me.GroupBox12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox12.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox12.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox12.Size = New System.Drawing.Size(422, 251)
        Me.GroupBox12.TabIndex = 26
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = " PSD "
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(78, -11)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 20)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "___"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(114, -1)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(167, 16)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "Second model contribution"
        '
        'Chart21
        '
        ChartArea26.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea26.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea26.AxisX.LabelStyle.Format = "{0}"
        ChartArea26.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea26.AxisX.MajorTickMark.Interval = 0R
        ChartArea26.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea26.AxisX2.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea26.AxisX2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea26.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea26.AxisY.LabelStyle.ForeColor = System.Drawing.Color.ForestGreen
        ChartArea26.AxisY.MajorGrid.Interval = 0R
        ChartArea26.AxisY.MajorGrid.IntervalOffset = 0R
        ChartArea26.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea26.AxisY.MajorTickMark.Interval = 0R
        ChartArea26.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea26.AxisY.TitleForeColor = System.Drawing.Color.Green
        ChartArea26.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea26.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.Blue
        ChartArea26.AxisY2.MajorGrid.Enabled = False
        ChartArea26.AxisY2.MajorGrid.IntervalOffset = 0R
        ChartArea26.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea26.AxisY2.TitleForeColor = System.Drawing.Color.Blue
        ChartArea26.Name = "ChartArea1"
        Me.Chart21.ChartAreas.Add(ChartArea26)
        Me.Chart21.ContextMenuStrip = Me.ChartContextMenu
        Me.Chart21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart21.Location = New System.Drawing.Point(8, 21)
        Me.Chart21.Margin = New System.Windows.Forms.Padding(2)
        Me.Chart21.Name = "Chart21"
        Series9.BorderColor = System.Drawing.Color.Blue
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
        Series9.Color = System.Drawing.Color.Blue
        Series9.IsVisibleInLegend = False
        Series9.Name = "Series1"
        Series9.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Series10.BorderColor = System.Drawing.Color.Transparent
        Series10.BorderWidth = 2
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series10.Color = System.Drawing.Color.ForestGreen
        Series10.IsVisibleInLegend = False
        Series10.Name = "Series2"
        Series11.BackImageTransparentColor = System.Drawing.Color.Transparent
        Series11.BorderWidth = 2
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series11.Color = System.Drawing.Color.Red
        Series11.IsVisibleInLegend = False
        Series11.LegendText = "Kernel 2"
        Series11.Name = "Series3"
        Series11.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.Chart21.Series.Add(Series9)
        Me.Chart21.Series.Add(Series10)
        Me.Chart21.Series.Add(Series11)
        Me.Chart21.Size = New System.Drawing.Size(406, 222)
        Me.Chart21.TabIndex = 26
        '
        'GroupBox13
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.GroupBox13, 2)
        Me.GroupBox13.Controls.Add(Me.Chart22)
        Me.GroupBox13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox13.Location = New System.Drawing.Point(446, 8)
        Me.GroupBox13.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox13.Size = New System.Drawing.Size(425, 251)
        Me.GroupBox13.TabIndex = 30
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = " Isotherms "
        '
        'Chart22
        '
        Me.Chart22.BorderlineColor = System.Drawing.Color.Black
        ChartArea27.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea27.AxisX.IsLogarithmic = True
        ChartArea27.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea27.AxisX.LabelAutoFitStyle = CType(((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea27.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea27.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea27.AxisY.Crossing = System.Double.MinValue
        ChartArea27.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea27.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea27.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea27.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea27.BackColor = System.Drawing.Color.White
        ChartArea27.CursorX.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea27.Name = "ChartArea1"
        Me.Chart22.ChartAreas.Add(ChartArea27)
        Me.Chart22.ContextMenuStrip = Me.ChartContextMenu
        Me.Chart22.Dock = System.Windows.Forms.DockStyle.Fill
        Legend4.Name = "Legend1"
        Me.Chart22.Legends.Add(Legend4)
        Me.Chart22.Location = New System.Drawing.Point(8, 21)
        Me.Chart22.Margin = New System.Windows.Forms.Padding(2)
        Me.Chart22.Name = "Chart22"
        Series12.ChartArea = "ChartArea1"
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series12.Color = System.Drawing.Color.White
        Series12.IsVisibleInLegend = False
        Series12.Legend = "Legend1"
        Series12.MarkerBorderColor = System.Drawing.Color.Blue
        Series12.MarkerColor = System.Drawing.Color.White
        Series12.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series12.Name = "Series1"
        Series13.ChartArea = "ChartArea1"
        Series13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series13.Color = System.Drawing.Color.MediumBlue
        Series13.IsVisibleInLegend = False
        Series13.Legend = "Legend1"
        Series13.Name = "Series2"
        Series16.ChartArea = "ChartArea1"
        Series16.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series16.IsVisibleInLegend = False
        Series16.Legend = "Legend1"
        Series16.MarkerBorderColor = System.Drawing.Color.Red
        Series16.MarkerColor = System.Drawing.Color.Transparent
        Series16.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series16.Name = "Series3"
        Series17.ChartArea = "ChartArea1"
        Series17.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series17.Color = System.Drawing.Color.Red
        Series17.IsVisibleInLegend = False
        Series17.Legend = "Legend1"
        Series17.MarkerBorderColor = System.Drawing.Color.Red
        Series17.MarkerColor = System.Drawing.Color.White
        Series17.Name = "Series4"
        Me.Chart22.Series.Add(Series12)
        Me.Chart22.Series.Add(Series13)
        Me.Chart22.Series.Add(Series16)
        Me.Chart22.Series.Add(Series17)
        Me.Chart22.Size = New System.Drawing.Size(409, 222)
        Me.Chart22.TabIndex = 28
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Chart23)
        Me.GroupBox14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox14.Location = New System.Drawing.Point(8, 275)
        Me.GroupBox14.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox14.Size = New System.Drawing.Size(203, 252)
        Me.GroupBox14.TabIndex = 31
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = " Fitting Error "
        '
        'Chart23
        '
        ChartArea28.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea28.AxisX.LabelAutoFitMinFontSize = 5
        ChartArea28.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea28.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea28.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea28.AxisY.IsStartedFromZero = False
        ChartArea28.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea28.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea28.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea28.AxisY2.LabelStyle.Enabled = False
        ChartArea28.AxisY2.MajorGrid.Enabled = False
        ChartArea28.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea28.Name = "ChartArea1"
        Me.Chart23.ChartAreas.Add(ChartArea28)
        Me.Chart23.ContextMenuStrip = Me.ChartContextMenu
        Me.Chart23.Dock = System.Windows.Forms.DockStyle.Fill
        Legend5.Name = "Legend1"
        Me.Chart23.Legends.Add(Legend5)
        Me.Chart23.Location = New System.Drawing.Point(8, 21)
        Me.Chart23.Margin = New System.Windows.Forms.Padding(2)
        Me.Chart23.Name = "Chart23"
        Series14.BorderWidth = 2
        Series14.ChartArea = "ChartArea1"
        Series14.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series14.Color = System.Drawing.Color.Purple
        Series14.IsVisibleInLegend = False
        Series14.Legend = "Legend1"
        Series14.MarkerBorderColor = System.Drawing.Color.Purple
        Series14.MarkerColor = System.Drawing.Color.White
        Series14.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series14.Name = "Series1"
        Series15.ChartArea = "ChartArea1"
        Series15.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series15.IsVisibleInLegend = False
        Series15.Legend = "Legend1"
        Series15.MarkerBorderColor = System.Drawing.Color.Red
        Series15.MarkerColor = System.Drawing.Color.Red
        Series15.MarkerSize = 7
        Series15.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series15.Name = "Series2"
        Series15.SmartLabelStyle.Enabled = False
        Me.Chart23.Series.Add(Series14)
        Me.Chart23.Series.Add(Series15)
        Me.Chart23.Size = New System.Drawing.Size(187, 223)
        Me.Chart23.TabIndex = 29
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Chart24)
        Me.GroupBox15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox15.Location = New System.Drawing.Point(227, 275)
        Me.GroupBox15.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox15.Size = New System.Drawing.Size(203, 252)
        Me.GroupBox15.TabIndex = 32
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = " L-Curve "
        '
        'Chart24
        '
        ChartArea29.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea29.AxisX.IsStartedFromZero = False
        ChartArea29.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea29.AxisX.MajorTickMark.Interval = 0R
        ChartArea29.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea29.AxisX.TitleForeColor = System.Drawing.Color.Blue
        ChartArea29.AxisX2.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea29.AxisX2.MajorGrid.Enabled = False
        ChartArea29.AxisX2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea29.AxisX2.TitleForeColor = System.Drawing.Color.Green
        ChartArea29.AxisY.IsStartedFromZero = False
        ChartArea29.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea29.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea29.AxisY.TitleForeColor = System.Drawing.Color.Blue
        ChartArea29.AxisY2.MajorGrid.Enabled = False
        ChartArea29.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea29.AxisY2.TitleForeColor = System.Drawing.Color.Green
        ChartArea29.Name = "ChartArea1"
        Me.Chart24.ChartAreas.Add(ChartArea29)
        Me.Chart24.ContextMenuStrip = Me.ChartContextMenu
        Me.Chart24.Dock = System.Windows.Forms.DockStyle.Fill
        Legend6.Name = "Legend1"
        Me.Chart24.Legends.Add(Legend6)
        Me.Chart24.Location = New System.Drawing.Point(8, 21)
        Me.Chart24.Margin = New System.Windows.Forms.Padding(2)
        Me.Chart24.Name = "Chart24"
        Series18.BorderWidth = 2
        Series18.ChartArea = "ChartArea1"
        Series18.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series18.Color = System.Drawing.Color.Blue
        Series18.IsVisibleInLegend = False
        Series18.Legend = "Legend1"
        Series18.MarkerBorderColor = System.Drawing.Color.Blue
        Series18.MarkerColor = System.Drawing.Color.White
        Series18.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series18.Name = "Series1"
        Series19.ChartArea = "ChartArea1"
        Series19.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series19.IsVisibleInLegend = False
        Series19.Legend = "Legend1"
        Series19.MarkerBorderColor = System.Drawing.Color.Blue
        Series19.MarkerColor = System.Drawing.Color.Blue
        Series19.MarkerSize = 6
        Series19.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series19.Name = "Series2"
        Series24.BorderWidth = 2
        Series24.ChartArea = "ChartArea1"
        Series24.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series24.Color = System.Drawing.Color.Green
        Series24.IsVisibleInLegend = False
        Series24.Legend = "Legend1"
        Series24.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Series24.MarkerColor = System.Drawing.Color.White
        Series24.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series24.Name = "Series3"
        Series24.XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Series24.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Series25.ChartArea = "ChartArea1"
        Series25.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series25.IsVisibleInLegend = False
        Series25.Legend = "Legend1"
        Series25.MarkerBorderColor = System.Drawing.Color.Green
        Series25.MarkerColor = System.Drawing.Color.Green
        Series25.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series25.Name = "Series4"
        Series25.XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Series25.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.Chart24.Series.Add(Series18)
        Me.Chart24.Series.Add(Series19)
        Me.Chart24.Series.Add(Series24)
        Me.Chart24.Series.Add(Series25)
        Me.Chart24.Size = New System.Drawing.Size(187, 223)
        Me.Chart24.TabIndex = 28
        '
        'GroupBox16
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.GroupBox16, 2)
        Me.GroupBox16.Controls.Add(Me.Chart25)
        Me.GroupBox16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox16.Location = New System.Drawing.Point(446, 275)
        Me.GroupBox16.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox16.Size = New System.Drawing.Size(425, 252)
        Me.GroupBox16.TabIndex = 33
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = " Isotherms "
        '
        'Chart25
        '
        ChartArea30.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea30.AxisX.LabelStyle.Format = "{0.0}"
        ChartArea30.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea30.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea30.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea30.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea30.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea30.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea30.Name = "ChartArea1"
        Me.Chart25.ChartAreas.Add(ChartArea30)
        Me.Chart25.ContextMenuStrip = Me.ChartContextMenu
        Me.Chart25.Dock = System.Windows.Forms.DockStyle.Fill
        Legend7.Name = "Legend1"
        Me.Chart25.Legends.Add(Legend7)
        Me.Chart25.Location = New System.Drawing.Point(8, 21)
        Me.Chart25.Margin = New System.Windows.Forms.Padding(2)
        Me.Chart25.Name = "Chart25"
        Me.Chart25.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Series20.ChartArea = "ChartArea1"
        Series20.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series20.Color = System.Drawing.Color.Blue
        Series20.IsVisibleInLegend = False
        Series20.Legend = "Legend1"
        Series20.MarkerBorderColor = System.Drawing.Color.Blue
        Series20.MarkerColor = System.Drawing.Color.White
        Series20.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series20.Name = "Series1"
        Series21.ChartArea = "ChartArea1"
        Series21.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series21.Color = System.Drawing.Color.Blue
        Series21.IsVisibleInLegend = False
        Series21.Legend = "Legend1"
        Series21.Name = "Series2"
        Series22.ChartArea = "ChartArea1"
        Series22.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series22.IsVisibleInLegend = False
        Series22.Legend = "Legend1"
        Series22.MarkerBorderColor = System.Drawing.Color.Red
        Series22.MarkerColor = System.Drawing.Color.Transparent
        Series22.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series22.Name = "Series3"
        Series23.ChartArea = "ChartArea1"
        Series23.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series23.Color = System.Drawing.Color.Red
        Series23.IsVisibleInLegend = False
        Series23.Legend = "Legend1"
        Series23.MarkerBorderColor = System.Drawing.Color.Red
        Series23.MarkerColor = System.Drawing.Color.Red
        Series23.Name = "Series4"
        Me.Chart25.Series.Add(Series20)
        Me.Chart25.Series.Add(Series21)
        Me.Chart25.Series.Add(Series22)
        Me.Chart25.Series.Add(Series23)
        Me.Chart25.Size = New System.Drawing.Size(409, 223)
        Me.Chart25.TabIndex = 27
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(2, 68)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(232, 535)
        Me.Panel2.TabIndex = 20
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.EC11)
        Me.GroupBox5.Controls.Add(Me.EC2)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.EC1)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 258)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Size = New System.Drawing.Size(210, 94)
        Me.GroupBox5.TabIndex = 23
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Pore Size Range"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label19.Location = New System.Drawing.Point(17, 48)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 13)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "MIN1"
        '
        'EC11
        '
        Me.EC11.DecimalPlaces = 2
        Me.EC11.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.EC11.Location = New System.Drawing.Point(86, 46)
        Me.EC11.Margin = New System.Windows.Forms.Padding(2)
        Me.EC11.Name = "EC11"
        Me.EC11.Size = New System.Drawing.Size(103, 20)
        Me.EC11.TabIndex = 27
        '
        'EC2
        '
        Me.EC2.DecimalPlaces = 2
        Me.EC2.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.EC2.Location = New System.Drawing.Point(87, 70)
        Me.EC2.Margin = New System.Windows.Forms.Padding(2)
        Me.EC2.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.EC2.Name = "EC2"
        Me.EC2.Size = New System.Drawing.Size(103, 20)
        Me.EC2.TabIndex = 26
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(17, 70)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "MAX"
        '
        'EC1
        '
        Me.EC1.DecimalPlaces = 2
        Me.EC1.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.EC1.Location = New System.Drawing.Point(87, 23)
        Me.EC1.Margin = New System.Windows.Forms.Padding(2)
        Me.EC1.Name = "EC1"
        Me.EC1.Size = New System.Drawing.Size(103, 20)
        Me.EC1.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(17, 27)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "MIN"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PSDMax)
        Me.GroupBox3.Controls.Add(Me.cbLogScale)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.PSDMin)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(210, 120)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "PSD Scale"
        '
        'PSDMax
        '
        Me.PSDMax.DecimalPlaces = 2
        Me.PSDMax.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PSDMax.Location = New System.Drawing.Point(87, 56)
        Me.PSDMax.Margin = New System.Windows.Forms.Padding(2)
        Me.PSDMax.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.PSDMax.Name = "PSDMax"
        Me.PSDMax.Size = New System.Drawing.Size(103, 20)
        Me.PSDMax.TabIndex = 26
        '
        'cbLogScale
        '
        Me.cbLogScale.AutoSize = True
        Me.cbLogScale.Location = New System.Drawing.Point(20, 98)
        Me.cbLogScale.Name = "cbLogScale"
        Me.cbLogScale.Size = New System.Drawing.Size(99, 17)
        Me.cbLogScale.TabIndex = 24
        Me.cbLogScale.Text = "PSD Log Scale"
        Me.cbLogScale.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(17, 60)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "MAX"
        '
        'PSDMin
        '
        Me.PSDMin.DecimalPlaces = 2
        Me.PSDMin.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PSDMin.Location = New System.Drawing.Point(87, 23)
        Me.PSDMin.Margin = New System.Windows.Forms.Padding(2)
        Me.PSDMin.Name = "PSDMin"
        Me.PSDMin.Size = New System.Drawing.Size(103, 20)
        Me.PSDMin.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 27)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "MIN"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblValPeak)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.lblValStDev)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 369)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(210, 111)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Values"
        '
        'lblValPeak
        '
        Me.lblValPeak.Location = New System.Drawing.Point(100, 56)
        Me.lblValPeak.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblValPeak.Name = "lblValPeak"
        Me.lblValPeak.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblValPeak.Size = New System.Drawing.Size(79, 14)
        Me.lblValPeak.TabIndex = 4
        Me.lblValPeak.Text = "Label5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(17, 57)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Peak"
        '
        'lblValStDev
        '
        Me.lblValStDev.Location = New System.Drawing.Point(100, 31)
        Me.lblValStDev.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblValStDev.Name = "lblValStDev"
        Me.lblValStDev.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblValStDev.Size = New System.Drawing.Size(79, 14)
        Me.lblValStDev.TabIndex = 2
        Me.lblValStDev.Text = "Label4"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 31)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "St Dev of Fit"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TrackBarLambda)
        Me.GroupBox1.Controls.Add(Me.UpDawnLambda)
        Me.GroupBox1.Controls.Add(Me.lblLambda)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(210, 94)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parameters"
        '
        'TrackBarLambda
        '
        Me.TrackBarLambda.Location = New System.Drawing.Point(4, 43)
        Me.TrackBarLambda.Margin = New System.Windows.Forms.Padding(2)
        Me.TrackBarLambda.Maximum = 40
        Me.TrackBarLambda.Name = "TrackBarLambda"
        Me.TrackBarLambda.Size = New System.Drawing.Size(194, 45)
        Me.TrackBarLambda.TabIndex = 23
        Me.TrackBarLambda.Value = 10
        '
        'UpDawnLambda
        '
        Me.UpDawnLambda.DecimalPlaces = 2
        Me.UpDawnLambda.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UpDawnLambda.Location = New System.Drawing.Point(113, 21)
        Me.UpDawnLambda.Margin = New System.Windows.Forms.Padding(2)
        Me.UpDawnLambda.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UpDawnLambda.Minimum = New Decimal(New Integer() {3, 0, 0, -2147483648})
        Me.UpDawnLambda.Name = "UpDawnLambda"
        Me.UpDawnLambda.Size = New System.Drawing.Size(76, 20)
        Me.UpDawnLambda.TabIndex = 22
        Me.UpDawnLambda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLambda
        '
        Me.lblLambda.AutoSize = True
        Me.lblLambda.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLambda.Location = New System.Drawing.Point(7, 23)
        Me.lblLambda.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLambda.Name = "lblLambda"
        Me.lblLambda.Size = New System.Drawing.Size(51, 13)
        Me.lblLambda.TabIndex = 6
        Me.lblLambda.Text = "Lambda"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(2, 2)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1111, 66)
        Me.Panel4.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(14, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 19)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Solution:"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.lblIsoterm2)
        Me.Panel9.Controls.Add(Me.ButtonSolutionModel2)
        Me.Panel9.Controls.Add(Me.ButtonSolutionModel1)
        Me.Panel9.Controls.Add(Me.Label6)
        Me.Panel9.Controls.Add(Me.lblIsoterm1)
        Me.Panel9.Controls.Add(Me.Label14)
        Me.Panel9.Controls.Add(Me.btn1Calculate)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1111, 66)
        Me.Panel9.TabIndex = 14
        '
        'lblIsoterm2
        '
        Me.lblIsoterm2.AutoSize = True
        Me.lblIsoterm2.BackColor = System.Drawing.Color.Transparent
        Me.lblIsoterm2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblIsoterm2.ForeColor = System.Drawing.Color.Yellow
        Me.lblIsoterm2.Location = New System.Drawing.Point(115, 37)
        Me.lblIsoterm2.Name = "lblIsoterm2"
        Me.lblIsoterm2.Size = New System.Drawing.Size(93, 19)
        Me.lblIsoterm2.TabIndex = 16
        Me.lblIsoterm2.Text = "lblIsoterm2"
        '
        'ButtonSolutionModel2
        '
        Me.ButtonSolutionModel2.Location = New System.Drawing.Point(560, 36)
        Me.ButtonSolutionModel2.Name = "ButtonSolutionModel2"
        Me.ButtonSolutionModel2.Size = New System.Drawing.Size(423, 23)
        Me.ButtonSolutionModel2.TabIndex = 16
        Me.ButtonSolutionModel2.Text = "Model 2"
        Me.ButtonSolutionModel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSolutionModel2.UseVisualStyleBackColor = True
        '
        'ButtonSolutionModel1
        '
        Me.ButtonSolutionModel1.Location = New System.Drawing.Point(560, 8)
        Me.ButtonSolutionModel1.Name = "ButtonSolutionModel1"
        Me.ButtonSolutionModel1.Size = New System.Drawing.Size(423, 23)
        Me.ButtonSolutionModel1.TabIndex = 15
        Me.ButtonSolutionModel1.Text = "Button1"
        Me.ButtonSolutionModel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSolutionModel1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(497, 40)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Model 2"
        '
        'lblIsoterm1
        '
        Me.lblIsoterm1.AutoSize = True
        Me.lblIsoterm1.BackColor = System.Drawing.Color.Transparent
        Me.lblIsoterm1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblIsoterm1.ForeColor = System.Drawing.Color.Yellow
        Me.lblIsoterm1.Location = New System.Drawing.Point(114, 8)
        Me.lblIsoterm1.Name = "lblIsoterm1"
        Me.lblIsoterm1.Size = New System.Drawing.Size(93, 19)
        Me.lblIsoterm1.TabIndex = 13
        Me.lblIsoterm1.Text = "lblIsoterm1"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(497, 13)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Model 1"
        '
        'btn1Calculate
        '
        Me.btn1Calculate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btn1Calculate.BackColor = System.Drawing.SystemColors.Control
        Me.btn1Calculate.Enabled = False
        Me.btn1Calculate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1Calculate.ForeColor = System.Drawing.Color.RoyalBlue
        Me.btn1Calculate.Location = New System.Drawing.Point(995, 9)
        Me.btn1Calculate.Margin = New System.Windows.Forms.Padding(2)
        Me.btn1Calculate.Name = "btn1Calculate"
        Me.btn1Calculate.Size = New System.Drawing.Size(83, 50)
        Me.btn1Calculate.TabIndex = 11
        Me.btn1Calculate.Text = "Calculate"
        Me.btn1Calculate.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.MainWizard)
        Me.Panel7.Controls.Add(Me.MenuStrip1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1123, 659)
        Me.Panel7.TabIndex = 9
        '
        'MainWizard
        '
        Me.MainWizard.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.MainWizard.Controls.Add(Me.Step0)
        Me.MainWizard.Controls.Add(Me.Step1)
        Me.MainWizard.Controls.Add(Me.Step2)
        Me.MainWizard.Controls.Add(Me.Step3)
        Me.MainWizard.Controls.Add(Me.Info)
        Me.MainWizard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainWizard.ItemSize = New System.Drawing.Size(77, 22)
        Me.MainWizard.Location = New System.Drawing.Point(0, 24)
        Me.MainWizard.Margin = New System.Windows.Forms.Padding(2, 2, 2, 73)
        Me.MainWizard.Multiline = True
        Me.MainWizard.Name = "MainWizard"
        Me.MainWizard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MainWizard.SelectedIndex = 0
        Me.MainWizard.Size = New System.Drawing.Size(1123, 635)
        Me.MainWizard.TabIndex = 8
        Me.MainWizard.TabStop = False
        '
        'Step0
        '
        Me.Step0.BackColor = System.Drawing.SystemColors.Control
        Me.Step0.Controls.Add(Me.TableLayoutPanel2)
        Me.Step0.Controls.Add(Me.Panel5)
        Me.Step0.Controls.Add(Me.Panel12)
        Me.Step0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Step0.Location = New System.Drawing.Point(4, 4)
        Me.Step0.Margin = New System.Windows.Forms.Padding(2)
        Me.Step0.Name = "Step0"
        Me.Step0.Padding = New System.Windows.Forms.Padding(2)
        Me.Step0.Size = New System.Drawing.Size(1115, 605)
        Me.Step0.TabIndex = 4
        Me.Step0.Text = "S t a r t  A n a l y s i s"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox17, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox18, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(240, 67)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(873, 536)
        Me.TableLayoutPanel2.TabIndex = 29
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Chart1)
        Me.GroupBox17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox17.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox17.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox17.Size = New System.Drawing.Size(857, 252)
        Me.GroupBox17.TabIndex = 26
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = " Adsorption Isotherm Data "
        '
        'Chart1
        '
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.ContextMenuStrip = Me.ChartContextMenu
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(8, 21)
        Me.Chart1.Margin = New System.Windows.Forms.Padding(2)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Blue
        Series1.IsVisibleInLegend = False
        Series1.Legend = "Legend1"
        Series1.MarkerBorderColor = System.Drawing.Color.Blue
        Series1.MarkerColor = System.Drawing.Color.White
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Red
        Series2.IsVisibleInLegend = False
        Series2.Legend = "Legend1"
        Series2.MarkerBorderColor = System.Drawing.Color.Red
        Series2.MarkerColor = System.Drawing.Color.White
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Name = "Series2"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Size = New System.Drawing.Size(841, 223)
        Me.Chart1.TabIndex = 29
        Me.Chart1.Text = "Chart11"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Chart2)
        Me.GroupBox18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox18.Location = New System.Drawing.Point(8, 276)
        Me.GroupBox18.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox18.Size = New System.Drawing.Size(857, 252)
        Me.GroupBox18.TabIndex = 27
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = " Adsorption Isotherm Data "
        '
        'Chart2
        '
        ChartArea2.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea2)
        Me.Chart2.ContextMenuStrip = Me.ChartContextMenu
        Me.Chart2.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend2)
        Me.Chart2.Location = New System.Drawing.Point(8, 21)
        Me.Chart2.Margin = New System.Windows.Forms.Padding(2)
        Me.Chart2.Name = "Chart2"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Color = System.Drawing.Color.Blue
        Series3.IsVisibleInLegend = False
        Series3.Legend = "Legend1"
        Series3.MarkerBorderColor = System.Drawing.Color.Blue
        Series3.MarkerColor = System.Drawing.Color.White
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series3.Name = "Series1"
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Color = System.Drawing.Color.Red
        Series4.IsVisibleInLegend = False
        Series4.Legend = "Legend1"
        Series4.MarkerBorderColor = System.Drawing.Color.Red
        Series4.MarkerColor = System.Drawing.Color.White
        Series4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series4.Name = "Series2"
        Series4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series4.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.Chart2.Series.Add(Series3)
        Me.Chart2.Series.Add(Series4)
        Me.Chart2.Size = New System.Drawing.Size(841, 223)
        Me.Chart2.TabIndex = 26
        Me.Chart2.Text = "Chart12"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TabControl1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(2, 67)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(238, 536)
        Me.Panel5.TabIndex = 16
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(238, 536)
        Me.TabControl1.TabIndex = 30
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvUserData)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(230, 510)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Data 1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvUserData
        '
        Me.dgvUserData.AllowUserToAddRows = False
        Me.dgvUserData.AllowUserToResizeRows = False
        Me.dgvUserData.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUserData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvUserData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUserData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.dgvUserData.ContextMenuStrip = Me.Data1ContextMenu
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvUserData.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvUserData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUserData.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvUserData.Location = New System.Drawing.Point(3, 3)
        Me.dgvUserData.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvUserData.Name = "dgvUserData"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUserData.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvUserData.RowHeadersVisible = False
        Me.dgvUserData.RowTemplate.Height = 24
        Me.dgvUserData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUserData.Size = New System.Drawing.Size(224, 504)
        Me.dgvUserData.TabIndex = 14
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "col1"
        Me.Column1.HeaderText = "P/P0"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "col2"
        Me.Column2.HeaderText = "Amount Adsorbed"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Data1ContextMenu
        '
        Me.Data1ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataCMCopySelected, Me.DataCMCopyAll, Me.DataCMPaste, Me.ToolStripSeparator2, Me.SelectAllToolStripMenuItem})
        Me.Data1ContextMenu.Name = "DataContextMenu"
        Me.Data1ContextMenu.Size = New System.Drawing.Size(150, 98)
        '
        'DataCMCopySelected
        '
        Me.DataCMCopySelected.Name = "DataCMCopySelected"
        Me.DataCMCopySelected.Size = New System.Drawing.Size(149, 22)
        Me.DataCMCopySelected.Text = "Copy Selected"
        '
        'DataCMCopyAll
        '
        Me.DataCMCopyAll.Name = "DataCMCopyAll"
        Me.DataCMCopyAll.Size = New System.Drawing.Size(149, 22)
        Me.DataCMCopyAll.Text = "Copy All"
        '
        'DataCMPaste
        '
        Me.DataCMPaste.Name = "DataCMPaste"
        Me.DataCMPaste.Size = New System.Drawing.Size(149, 22)
        Me.DataCMPaste.Text = "Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(146, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvUserData2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(230, 510)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Data 2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvUserData2
        '
        Me.dgvUserData2.AllowUserToAddRows = False
        Me.dgvUserData2.AllowUserToResizeRows = False
        Me.dgvUserData2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUserData2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvUserData2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUserData2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7})
        Me.dgvUserData2.ContextMenuStrip = Me.Data2ContextMenu
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvUserData2.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgvUserData2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUserData2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvUserData2.Location = New System.Drawing.Point(3, 3)
        Me.dgvUserData2.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvUserData2.Name = "dgvUserData2"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUserData2.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvUserData2.RowHeadersVisible = False
        Me.dgvUserData2.RowTemplate.Height = 24
        Me.dgvUserData2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUserData2.Size = New System.Drawing.Size(224, 504)
        Me.dgvUserData2.TabIndex = 15
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "col1"
        Me.DataGridViewTextBoxColumn6.HeaderText = "P/P0"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "col2"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Amount Adsorbed"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Data2ContextMenu
        '
        Me.Data2ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Data2CMCopySelected, Me.Data2CMCopyAll, Me.Data2CMPaste, Me.ToolStripSeparator3, Me.DataCMSelectAll})
        Me.Data2ContextMenu.Name = "DataContextMenu"
        Me.Data2ContextMenu.Size = New System.Drawing.Size(150, 98)
        '
        'Data2CMCopySelected
        '
        Me.Data2CMCopySelected.Name = "Data2CMCopySelected"
        Me.Data2CMCopySelected.Size = New System.Drawing.Size(149, 22)
        Me.Data2CMCopySelected.Text = "Copy Selected"
        '
        'Data2CMCopyAll
        '
        Me.Data2CMCopyAll.Name = "Data2CMCopyAll"
        Me.Data2CMCopyAll.Size = New System.Drawing.Size(149, 22)
        Me.Data2CMCopyAll.Text = "Copy All"
        '
        'Data2CMPaste
        '
        Me.Data2CMPaste.Name = "Data2CMPaste"
        Me.Data2CMPaste.Size = New System.Drawing.Size(149, 22)
        Me.Data2CMPaste.Text = "Paste"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(146, 6)
        '
        'DataCMSelectAll
        '
        Me.DataCMSelectAll.Name = "DataCMSelectAll"
        Me.DataCMSelectAll.Size = New System.Drawing.Size(149, 22)
        Me.DataCMSelectAll.Text = "Select All"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel12.Controls.Add(Me.Label13)
        Me.Panel12.Controls.Add(Me.Panel10)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(2, 2)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(1111, 65)
        Me.Panel12.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(6, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 19)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Start Analysis"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label12)
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Controls.Add(Me.ButtonStartModel2)
        Me.Panel10.Controls.Add(Me.ButtonStartModel1)
        Me.Panel10.Controls.Add(Me.btnCalculate)
        Me.Panel10.Controls.Add(Me.Label18)
        Me.Panel10.Controls.Add(Me.Label5)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1111, 65)
        Me.Panel10.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.Yellow
        Me.Label12.Location = New System.Drawing.Point(135, 35)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 19)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Isotherm2"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.Yellow
        Me.Label11.Location = New System.Drawing.Point(135, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 19)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Isotherm1"
        '
        'ButtonStartModel2
        '
        Me.ButtonStartModel2.Location = New System.Drawing.Point(566, 35)
        Me.ButtonStartModel2.Name = "ButtonStartModel2"
        Me.ButtonStartModel2.Size = New System.Drawing.Size(411, 23)
        Me.ButtonStartModel2.TabIndex = 14
        Me.ButtonStartModel2.Text = "Model 2"
        Me.ButtonStartModel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonStartModel2.UseVisualStyleBackColor = True
        '
        'ButtonStartModel1
        '
        Me.ButtonStartModel1.Location = New System.Drawing.Point(566, 7)
        Me.ButtonStartModel1.Name = "ButtonStartModel1"
        Me.ButtonStartModel1.Size = New System.Drawing.Size(411, 23)
        Me.ButtonStartModel1.TabIndex = 13
        Me.ButtonStartModel1.Text = "Button3"
        Me.ButtonStartModel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonStartModel1.UseVisualStyleBackColor = True
        '
        'btnCalculate
        '
        Me.btnCalculate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnCalculate.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculate.Enabled = False
        Me.btnCalculate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculate.ForeColor = System.Drawing.Color.RoyalBlue
        Me.btnCalculate.Location = New System.Drawing.Point(995, 9)
        Me.btnCalculate.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(85, 49)
        Me.btnCalculate.TabIndex = 10
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(504, 40)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Model 2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(505, 13)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Model 1"
        '
        'Step2
        '
        Me.Step2.BackColor = System.Drawing.SystemColors.Control
        Me.Step2.Controls.Add(Panel11)
        Me.Step2.Location = New System.Drawing.Point(4, 4)
        Me.Step2.Margin = New System.Windows.Forms.Padding(2)
        Me.Step2.Name = "Step2"
        Me.Step2.Padding = New System.Windows.Forms.Padding(2)
        Me.Step2.Size = New System.Drawing.Size(1115, 605)
        Me.Step2.TabIndex = 5
        Me.Step2.Text = "P l o t s  &  O v e r l a y s"
        '
        'Step3
        '
        Me.Step3.BackColor = System.Drawing.SystemColors.Control
        Me.Step3.Controls.Add(Me.Panel8)
        Me.Step3.Controls.Add(Me.Panel6)
        Me.Step3.Location = New System.Drawing.Point(4, 4)
        Me.Step3.Margin = New System.Windows.Forms.Padding(2)
        Me.Step3.Name = "Step3"
        Me.Step3.Padding = New System.Windows.Forms.Padding(2)
        Me.Step3.Size = New System.Drawing.Size(1115, 605)
        Me.Step3.TabIndex = 6
        Me.Step3.Text = "T a b  R e s u l t s"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.GroupBox19)
        Me.Panel8.Controls.Add(Me.GroupBox4)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(2, 47)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1111, 556)
        Me.Panel8.TabIndex = 27
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.gvResultTab2)
        Me.GroupBox19.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox19.Location = New System.Drawing.Point(390, 0)
        Me.GroupBox19.Margin = New System.Windows.Forms.Padding(22, 24, 22, 24)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Padding = New System.Windows.Forms.Padding(15, 16, 15, 16)
        Me.GroupBox19.Size = New System.Drawing.Size(653, 556)
        Me.GroupBox19.TabIndex = 18
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Data"
        '
        'gvResultTab2
        '
        Me.gvResultTab2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.gvResultTab2.AllowUserToAddRows = False
        Me.gvResultTab2.AllowUserToDeleteRows = False
        Me.gvResultTab2.AllowUserToResizeColumns = False
        Me.gvResultTab2.AllowUserToResizeRows = False
        Me.gvResultTab2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvResultTab2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.gvResultTab2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvResultTab2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colll1, Me.Dcoll2, Me.coll3, Me.Column4, Me.Column5, Me.Column6})
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvResultTab2.DefaultCellStyle = DataGridViewCellStyle24
        Me.gvResultTab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvResultTab2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.gvResultTab2.Location = New System.Drawing.Point(15, 29)
        Me.gvResultTab2.Margin = New System.Windows.Forms.Padding(2)
        Me.gvResultTab2.Name = "gvResultTab2"
        Me.gvResultTab2.ReadOnly = True
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvResultTab2.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.gvResultTab2.RowHeadersVisible = False
        Me.gvResultTab2.RowTemplate.Height = 24
        Me.gvResultTab2.Size = New System.Drawing.Size(623, 511)
        Me.gvResultTab2.TabIndex = 13
        '
        'colll1
        '
        Me.colll1.DataPropertyName = "col1"
        Me.colll1.HeaderText = "w"
        Me.colll1.Name = "colll1"
        Me.colll1.ReadOnly = True
        Me.colll1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Dcoll2
        '
        Me.Dcoll2.DataPropertyName = "col2"
        Me.Dcoll2.HeaderText = "dV/dw"
        Me.Dcoll2.Name = "Dcoll2"
        Me.Dcoll2.ReadOnly = True
        Me.Dcoll2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Dcoll2.Width = 110
        '
        'coll3
        '
        Me.coll3.DataPropertyName = "col3"
        Me.coll3.HeaderText = "V cum"
        Me.coll3.Name = "coll3"
        Me.coll3.ReadOnly = True
        Me.coll3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "col4"
        Me.Column4.HeaderText = "dS/dw"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 110
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "col5"
        Me.Column5.HeaderText = "S cum"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 110
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "col6"
        Me.Column6.HeaderText = "dV/dw (2)"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gvResultTab2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullColumnSelect
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.SplitContainer1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(22, 24, 22, 24)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(15, 16, 15, 16)
        Me.GroupBox4.Size = New System.Drawing.Size(390, 556)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Data"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(15, 29)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gvResultTab1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.gvResultTab11)
        Me.SplitContainer1.Size = New System.Drawing.Size(360, 511)
        Me.SplitContainer1.SplitterDistance = 234
        Me.SplitContainer1.TabIndex = 0
        '
        'gvResultTab1
        '
        Me.gvResultTab1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.gvResultTab1.AllowUserToAddRows = False
        Me.gvResultTab1.AllowUserToDeleteRows = False
        Me.gvResultTab1.AllowUserToResizeColumns = False
        Me.gvResultTab1.AllowUserToResizeRows = False
        Me.gvResultTab1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvResultTab1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.gvResultTab1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvResultTab1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Column3})
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvResultTab1.DefaultCellStyle = DataGridViewCellStyle27
        Me.gvResultTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvResultTab1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.gvResultTab1.Location = New System.Drawing.Point(0, 0)
        Me.gvResultTab1.Margin = New System.Windows.Forms.Padding(2)
        Me.gvResultTab1.Name = "gvResultTab1"
        Me.gvResultTab1.ReadOnly = True
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvResultTab1.RowHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.gvResultTab1.RowHeadersVisible = False
        Me.gvResultTab1.RowTemplate.Height = 24
        Me.gvResultTab1.Size = New System.Drawing.Size(360, 234)
        Me.gvResultTab1.TabIndex = 14
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "col1"
        Me.DataGridViewTextBoxColumn1.HeaderText = "P/P0"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 120
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "col2"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Amount Adsorbed"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 120
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "col3"
        Me.Column3.HeaderText = "Fit"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gvResultTab1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullColumnSelect
        '
        'gvResultTab11
        '
        Me.gvResultTab11.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.gvResultTab11.AllowUserToAddRows = False
        Me.gvResultTab11.AllowUserToDeleteRows = False
        Me.gvResultTab11.AllowUserToResizeColumns = False
        Me.gvResultTab11.AllowUserToResizeRows = False
        Me.gvResultTab11.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvResultTab11.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.gvResultTab11.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvResultTab11.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvResultTab11.DefaultCellStyle = DataGridViewCellStyle30
        Me.gvResultTab11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvResultTab11.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.gvResultTab11.Location = New System.Drawing.Point(0, 0)
        Me.gvResultTab11.Margin = New System.Windows.Forms.Padding(2)
        Me.gvResultTab11.Name = "gvResultTab11"
        Me.gvResultTab11.ReadOnly = True
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvResultTab11.RowHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.gvResultTab11.RowHeadersVisible = False
        Me.gvResultTab11.RowTemplate.Height = 24
        Me.gvResultTab11.Size = New System.Drawing.Size(360, 273)
        Me.gvResultTab11.TabIndex = 14
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "col1"
        Me.DataGridViewTextBoxColumn8.HeaderText = "P/P0"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 120
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "col2"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Amount Adsorbed"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 120
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "col3"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Fit"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gvResultTab11.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullColumnSelect
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel6.Controls.Add(Me.Label17)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(2, 2)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1111, 45)
        Me.Panel6.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(15, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(128, 19)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Tabular Results"
        '
        'Info
        '
        Me.Info.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Info.Controls.Add(Me.RichTextBox2)
        Me.Info.Controls.Add(Me.RichTextBox1)
        Me.Info.Location = New System.Drawing.Point(4, 4)
        Me.Info.Name = "Info"
        Me.Info.Size = New System.Drawing.Size(1115, 605)
        Me.Info.TabIndex = 7
        Me.Info.Text = "I N F O"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.RichTextBox2.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox2.Location = New System.Drawing.Point(648, 0)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(467, 605)
        Me.RichTextBox2.TabIndex = 1
        Me.RichTextBox2.Text = resources.GetString("RichTextBox2.Text")
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RichTextBox1.Size = New System.Drawing.Size(467, 605)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MFile, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1123, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MFile
        '
        Me.MFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MMFileNew, Me.MMFileNew2, Me.SaveAsToolStripMenuItem, Me.ExportCSVToolStripMenuItem, Me.PrintToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.ToolStripSeparator1, Me.MMFileExit})
        Me.MFile.Name = "MFile"
        Me.MFile.Size = New System.Drawing.Size(37, 20)
        Me.MFile.Text = "File"
        '
        'MMFileNew
        '
        Me.MMFileNew.Name = "MMFileNew"
        Me.MMFileNew.Size = New System.Drawing.Size(162, 22)
        Me.MMFileNew.Text = "Open Isotherm 1"
        '
        'MMFileNew2
        '
        Me.MMFileNew2.Enabled = False
        Me.MMFileNew2.Name = "MMFileNew2"
        Me.MMFileNew2.Size = New System.Drawing.Size(162, 22)
        Me.MMFileNew2.Text = "Open Isotherm 2"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Enabled = False
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save results as ..."
        '
        'ExportCSVToolStripMenuItem
        '
        Me.ExportCSVToolStripMenuItem.Enabled = False
        Me.ExportCSVToolStripMenuItem.Name = "ExportCSVToolStripMenuItem"
        Me.ExportCSVToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ExportCSVToolStripMenuItem.Text = "Export CSV"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Enabled = False
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PrintToolStripMenuItem.Text = "Print PDF"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(159, 6)
        '
        'MMFileExit
        '
        Me.MMFileExit.Name = "MMFileExit"
        Me.MMFileExit.Size = New System.Drawing.Size(162, 22)
        Me.MMFileExit.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.About1})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'About1
        '
        Me.About1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.About1.Name = "About1"
        Me.About1.Size = New System.Drawing.Size(107, 22)
        Me.About1.Text = "About"
        '
        'OpenAnalysisFile
        '
        Me.OpenAnalysisFile.FileName = "OpenFileDialog1"
        '
        'OpenImportData
        '
        Me.OpenImportData.FileName = "SampleDataTab"
        '
        'ExportAnalysis
        '
        Me.ExportAnalysis.Filter = "Analysis save | *.sav"
        '
        'ExportCSV
        '
        Me.ExportCSV.DefaultExt = "CSV"
        '
        'SFD_PDF
        '
        Me.SFD_PDF.DefaultExt = "PDF"
        Me.SFD_PDF.Filter = "PDF | *.pdf"
        Me.SFD_PDF.Title = "Save PDF"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1123, 659)
        Me.Controls.Add(Me.Panel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SAIEUS (Solution of Adsorption Integral Equation Using Splines)"
        Panel11.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.Chart34, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ChartContextMenu.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.Chart33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.Chart32, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.Chart31, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.PlotsXMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlotsXMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Step1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.Chart21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        CType(Me.Chart22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        CType(Me.Chart23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.Chart24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        CType(Me.Chart25, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.EC11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EC1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PSDMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSDMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TrackBarLambda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDawnLambda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.MainWizard.ResumeLayout(False)
        Me.Step0.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvUserData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Data1ContextMenu.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvUserData2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Data2ContextMenu.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Step2.ResumeLayout(False)
        Me.Step3.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        CType(Me.gvResultTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.gvResultTab1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvResultTab11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Info.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
