Partial Class FHorarioLorveLor2
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.TLPGeneral = New System.Windows.Forms.TableLayoutPanel()
		Me.PSa4 = New System.Windows.Forms.Panel()
		Me.TLPSa4 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG28 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsSa4 = New System.Windows.Forms.Button()
		Me.MenuHs = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.Tool1Hs = New System.Windows.Forms.ToolStripMenuItem()
		Me.Tool2Hs = New System.Windows.Forms.ToolStripMenuItem()
		Me.Tool3Hs = New System.Windows.Forms.ToolStripMenuItem()
		Me.Tool4Hs = New System.Windows.Forms.ToolStripMenuItem()
		Me.BReseSa4 = New System.Windows.Forms.Button()
		Me.BProfeSa4 = New System.Windows.Forms.Button()
		Me.BMateSa4 = New System.Windows.Forms.Button()
		Me.PVi4 = New System.Windows.Forms.Panel()
		Me.TLPVi4 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG24 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsVi4 = New System.Windows.Forms.Button()
		Me.BReseVi4 = New System.Windows.Forms.Button()
		Me.BProfeVi4 = New System.Windows.Forms.Button()
		Me.BMateVi4 = New System.Windows.Forms.Button()
		Me.PJu4 = New System.Windows.Forms.Panel()
		Me.TLPJu4 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG19 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsJu4 = New System.Windows.Forms.Button()
		Me.BReseJu4 = New System.Windows.Forms.Button()
		Me.BProfeJu4 = New System.Windows.Forms.Button()
		Me.BMateJu4 = New System.Windows.Forms.Button()
		Me.PMi4 = New System.Windows.Forms.Panel()
		Me.TLPMi4 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG14 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsMi4 = New System.Windows.Forms.Button()
		Me.BReseMi4 = New System.Windows.Forms.Button()
		Me.BProfeMi4 = New System.Windows.Forms.Button()
		Me.BMateMi4 = New System.Windows.Forms.Button()
		Me.PMa4 = New System.Windows.Forms.Panel()
		Me.TLPMa4 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG9 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsMa4 = New System.Windows.Forms.Button()
		Me.BReseMa4 = New System.Windows.Forms.Button()
		Me.BProfeMa4 = New System.Windows.Forms.Button()
		Me.BMateMa4 = New System.Windows.Forms.Button()
		Me.PSa3 = New System.Windows.Forms.Panel()
		Me.TLPSa3 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG27 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsSa3 = New System.Windows.Forms.Button()
		Me.BReseSa3 = New System.Windows.Forms.Button()
		Me.BProfeSa3 = New System.Windows.Forms.Button()
		Me.BMateSa3 = New System.Windows.Forms.Button()
		Me.PVi3 = New System.Windows.Forms.Panel()
		Me.TLPVi3 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG23 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsVi3 = New System.Windows.Forms.Button()
		Me.BReseVi3 = New System.Windows.Forms.Button()
		Me.BProfeVi3 = New System.Windows.Forms.Button()
		Me.BMateVi3 = New System.Windows.Forms.Button()
		Me.PJu3 = New System.Windows.Forms.Panel()
		Me.TLPJu3 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG18 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsJu3 = New System.Windows.Forms.Button()
		Me.BReseJu3 = New System.Windows.Forms.Button()
		Me.BProfeJu3 = New System.Windows.Forms.Button()
		Me.BMateJu3 = New System.Windows.Forms.Button()
		Me.PMi3 = New System.Windows.Forms.Panel()
		Me.TLPMi3 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG13 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsMi3 = New System.Windows.Forms.Button()
		Me.BReseMi3 = New System.Windows.Forms.Button()
		Me.BProfeMi3 = New System.Windows.Forms.Button()
		Me.BMateMi3 = New System.Windows.Forms.Button()
		Me.PMa3 = New System.Windows.Forms.Panel()
		Me.TLPMa3 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG8 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsMa3 = New System.Windows.Forms.Button()
		Me.BReseMa3 = New System.Windows.Forms.Button()
		Me.BProfeMa3 = New System.Windows.Forms.Button()
		Me.BMateMa3 = New System.Windows.Forms.Button()
		Me.PSa2 = New System.Windows.Forms.Panel()
		Me.TLPSa2 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG26 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsSa2 = New System.Windows.Forms.Button()
		Me.BReseSa2 = New System.Windows.Forms.Button()
		Me.BProfeSa2 = New System.Windows.Forms.Button()
		Me.BMateSa2 = New System.Windows.Forms.Button()
		Me.PJu2 = New System.Windows.Forms.Panel()
		Me.TLPJu2 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG17 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsJu2 = New System.Windows.Forms.Button()
		Me.BReseJu2 = New System.Windows.Forms.Button()
		Me.BProfeJu2 = New System.Windows.Forms.Button()
		Me.BMateJu2 = New System.Windows.Forms.Button()
		Me.PMi2 = New System.Windows.Forms.Panel()
		Me.TLPMi2 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG12 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsMi2 = New System.Windows.Forms.Button()
		Me.BReseMi2 = New System.Windows.Forms.Button()
		Me.BProfeMi2 = New System.Windows.Forms.Button()
		Me.BMateMi2 = New System.Windows.Forms.Button()
		Me.PMa2 = New System.Windows.Forms.Panel()
		Me.TLPMa2 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG7 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsMa2 = New System.Windows.Forms.Button()
		Me.BReseMa2 = New System.Windows.Forms.Button()
		Me.BProfeMa2 = New System.Windows.Forms.Button()
		Me.BMateMa2 = New System.Windows.Forms.Button()
		Me.PSa1 = New System.Windows.Forms.Panel()
		Me.TLPSa1 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG25 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsSa1 = New System.Windows.Forms.Button()
		Me.BReseSa1 = New System.Windows.Forms.Button()
		Me.BProfeSa1 = New System.Windows.Forms.Button()
		Me.BMateSa1 = New System.Windows.Forms.Button()
		Me.PVi1 = New System.Windows.Forms.Panel()
		Me.TLPVi1 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG21 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsVi1 = New System.Windows.Forms.Button()
		Me.BReseVi1 = New System.Windows.Forms.Button()
		Me.BProfeVi1 = New System.Windows.Forms.Button()
		Me.BMateVi1 = New System.Windows.Forms.Button()
		Me.PJu1 = New System.Windows.Forms.Panel()
		Me.TLPJu1 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG16 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsJu1 = New System.Windows.Forms.Button()
		Me.BReseJu1 = New System.Windows.Forms.Button()
		Me.BProfeJu1 = New System.Windows.Forms.Button()
		Me.BMateJu1 = New System.Windows.Forms.Button()
		Me.PMi1 = New System.Windows.Forms.Panel()
		Me.TLPMi1 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG11 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsMi1 = New System.Windows.Forms.Button()
		Me.BReseMi1 = New System.Windows.Forms.Button()
		Me.BProfeMi1 = New System.Windows.Forms.Button()
		Me.BMateMi1 = New System.Windows.Forms.Button()
		Me.PMa1 = New System.Windows.Forms.Panel()
		Me.TLPMa1 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG6 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsMa1 = New System.Windows.Forms.Button()
		Me.BReseMa1 = New System.Windows.Forms.Button()
		Me.BProfeMa1 = New System.Windows.Forms.Button()
		Me.BMateMa1 = New System.Windows.Forms.Button()
		Me.PSa0 = New System.Windows.Forms.Panel()
		Me.PVi0 = New System.Windows.Forms.Panel()
		Me.TLPVi0 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG20 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsVi0 = New System.Windows.Forms.Button()
		Me.BReseVi0 = New System.Windows.Forms.Button()
		Me.BProfeVi0 = New System.Windows.Forms.Button()
		Me.BMateVi0 = New System.Windows.Forms.Button()
		Me.PJu0 = New System.Windows.Forms.Panel()
		Me.TLPJu0 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG15 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsJu0 = New System.Windows.Forms.Button()
		Me.BReseJu0 = New System.Windows.Forms.Button()
		Me.BProfeJu0 = New System.Windows.Forms.Button()
		Me.BMateJu0 = New System.Windows.Forms.Button()
		Me.PMi0 = New System.Windows.Forms.Panel()
		Me.TLPMi0 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG10 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsMi0 = New System.Windows.Forms.Button()
		Me.BReseMi0 = New System.Windows.Forms.Button()
		Me.BProfeMi0 = New System.Windows.Forms.Button()
		Me.BMateMi0 = New System.Windows.Forms.Button()
		Me.PLu0 = New System.Windows.Forms.Panel()
		Me.TLPLu0 = New System.Windows.Forms.TableLayoutPanel()
		Me.BHsLu0 = New System.Windows.Forms.Button()
		Me.BReseLu0 = New System.Windows.Forms.Button()
		Me.BProfeLu0 = New System.Windows.Forms.Button()
		Me.BMateLu0 = New System.Windows.Forms.Button()
		Me.DG0 = New System.Windows.Forms.DataGridView()
		Me.c00 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.c01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.PGridMateXGrupos = New System.Windows.Forms.Panel()
		Me.DGMateGrupos = New System.Windows.Forms.DataGridView()
		Me.cIdHor = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cMateria = New System.Windows.Forms.DataGridViewComboBoxColumn()
		Me.cGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cProfesor = New System.Windows.Forms.DataGridViewComboBoxColumn()
		Me.cPar = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cDias = New System.Windows.Forms.DataGridViewComboBoxColumn()
		Me.cHora = New System.Windows.Forms.DataGridViewComboBoxColumn()
		Me.cHs = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cSede = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.PContraTurno = New System.Windows.Forms.Panel()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.PLu4 = New System.Windows.Forms.Panel()
		Me.TLPLu4 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG4 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsLu4 = New System.Windows.Forms.Button()
		Me.BReseLu4 = New System.Windows.Forms.Button()
		Me.BProfeLu4 = New System.Windows.Forms.Button()
		Me.BMateLu4 = New System.Windows.Forms.Button()
		Me.PHora4 = New System.Windows.Forms.Panel()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.LBHora4 = New System.Windows.Forms.Label()
		Me.PHora3 = New System.Windows.Forms.Panel()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.LBHora3 = New System.Windows.Forms.Label()
		Me.PVi2 = New System.Windows.Forms.Panel()
		Me.TLPVi2 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG22 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsVi2 = New System.Windows.Forms.Button()
		Me.BReseVi2 = New System.Windows.Forms.Button()
		Me.BProfeVi2 = New System.Windows.Forms.Button()
		Me.BMateVi2 = New System.Windows.Forms.Button()
		Me.PHora2 = New System.Windows.Forms.Panel()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.LBHora2 = New System.Windows.Forms.Label()
		Me.PLu1 = New System.Windows.Forms.Panel()
		Me.TLPLu1 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG1 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsLu1 = New System.Windows.Forms.Button()
		Me.BReseLu1 = New System.Windows.Forms.Button()
		Me.BProfeLu1 = New System.Windows.Forms.Button()
		Me.BMateLu1 = New System.Windows.Forms.Button()
		Me.PHora1 = New System.Windows.Forms.Panel()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.LBHora1 = New System.Windows.Forms.Label()
		Me.P00 = New System.Windows.Forms.Panel()
		Me.PSabado = New System.Windows.Forms.Panel()
		Me.TxSabado = New System.Windows.Forms.TextBox()
		Me.PViernes = New System.Windows.Forms.Panel()
		Me.TxViernes = New System.Windows.Forms.TextBox()
		Me.PJueves = New System.Windows.Forms.Panel()
		Me.TxJueves = New System.Windows.Forms.TextBox()
		Me.PMiercoles = New System.Windows.Forms.Panel()
		Me.TxMiercoles = New System.Windows.Forms.TextBox()
		Me.PMartes = New System.Windows.Forms.Panel()
		Me.TxMartes = New System.Windows.Forms.TextBox()
		Me.PEncabezados = New System.Windows.Forms.Panel()
		Me.BtnAgregarProfesor = New System.Windows.Forms.Button()
		Me.LBCurso = New System.Windows.Forms.Label()
		Me.CBDivisiones = New System.Windows.Forms.ComboBox()
		Me.LBCarrera = New System.Windows.Forms.Label()
		Me.LBTurno = New System.Windows.Forms.Label()
		Me.LBAnioLectivo = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.CBCarreras = New System.Windows.Forms.ComboBox()
		Me.BtnCerrar = New System.Windows.Forms.Button()
		Me.PLunes = New System.Windows.Forms.Panel()
		Me.TxLunes = New System.Windows.Forms.TextBox()
		Me.PHora0 = New System.Windows.Forms.Panel()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.LBHoraPH = New System.Windows.Forms.Label()
		Me.PMa0 = New System.Windows.Forms.Panel()
		Me.TLPMa0 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG5 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsMa0 = New System.Windows.Forms.Button()
		Me.BReseMa0 = New System.Windows.Forms.Button()
		Me.BProfeMa0 = New System.Windows.Forms.Button()
		Me.BMateMa0 = New System.Windows.Forms.Button()
		Me.PPromos = New System.Windows.Forms.Panel()
		Me.LBPromos = New System.Windows.Forms.ListBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.PLu2 = New System.Windows.Forms.Panel()
		Me.TLPLu2 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG2 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsLu2 = New System.Windows.Forms.Button()
		Me.BReseLu2 = New System.Windows.Forms.Button()
		Me.BProfeLu2 = New System.Windows.Forms.Button()
		Me.BMateLu2 = New System.Windows.Forms.Button()
		Me.PLu3 = New System.Windows.Forms.Panel()
		Me.TLPLu3 = New System.Windows.Forms.TableLayoutPanel()
		Me.DG3 = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BHsLu3 = New System.Windows.Forms.Button()
		Me.BReseLu3 = New System.Windows.Forms.Button()
		Me.BProfeLu3 = New System.Windows.Forms.Button()
		Me.BMateLu3 = New System.Windows.Forms.Button()
		Me.MenuMates = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.MenuCBTit = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ToolCBTit = New System.Windows.Forms.ToolStripComboBox()
		Me.ToolItemElegido = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuCBPaC = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ToolCBPaC = New System.Windows.Forms.ToolStripComboBox()
		Me.ToolPaCElegido = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolCBPaCPareja = New System.Windows.Forms.ToolStripComboBox()
		Me.ToolParejaElegido = New System.Windows.Forms.ToolStripMenuItem()
		Me.TLPGeneral.SuspendLayout()
		Me.PSa4.SuspendLayout()
		Me.TLPSa4.SuspendLayout()
		CType(Me.DG28, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MenuHs.SuspendLayout()
		Me.PVi4.SuspendLayout()
		Me.TLPVi4.SuspendLayout()
		CType(Me.DG24, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PJu4.SuspendLayout()
		Me.TLPJu4.SuspendLayout()
		CType(Me.DG19, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PMi4.SuspendLayout()
		Me.TLPMi4.SuspendLayout()
		CType(Me.DG14, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PMa4.SuspendLayout()
		Me.TLPMa4.SuspendLayout()
		CType(Me.DG9, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PSa3.SuspendLayout()
		Me.TLPSa3.SuspendLayout()
		CType(Me.DG27, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PVi3.SuspendLayout()
		Me.TLPVi3.SuspendLayout()
		CType(Me.DG23, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PJu3.SuspendLayout()
		Me.TLPJu3.SuspendLayout()
		CType(Me.DG18, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PMi3.SuspendLayout()
		Me.TLPMi3.SuspendLayout()
		CType(Me.DG13, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PMa3.SuspendLayout()
		Me.TLPMa3.SuspendLayout()
		CType(Me.DG8, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PSa2.SuspendLayout()
		Me.TLPSa2.SuspendLayout()
		CType(Me.DG26, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PJu2.SuspendLayout()
		Me.TLPJu2.SuspendLayout()
		CType(Me.DG17, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PMi2.SuspendLayout()
		Me.TLPMi2.SuspendLayout()
		CType(Me.DG12, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PMa2.SuspendLayout()
		Me.TLPMa2.SuspendLayout()
		CType(Me.DG7, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PSa1.SuspendLayout()
		Me.TLPSa1.SuspendLayout()
		CType(Me.DG25, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PVi1.SuspendLayout()
		Me.TLPVi1.SuspendLayout()
		CType(Me.DG21, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PJu1.SuspendLayout()
		Me.TLPJu1.SuspendLayout()
		CType(Me.DG16, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PMi1.SuspendLayout()
		Me.TLPMi1.SuspendLayout()
		CType(Me.DG11, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PMa1.SuspendLayout()
		Me.TLPMa1.SuspendLayout()
		CType(Me.DG6, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PVi0.SuspendLayout()
		Me.TLPVi0.SuspendLayout()
		CType(Me.DG20, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PJu0.SuspendLayout()
		Me.TLPJu0.SuspendLayout()
		CType(Me.DG15, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PMi0.SuspendLayout()
		Me.TLPMi0.SuspendLayout()
		CType(Me.DG10, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PLu0.SuspendLayout()
		Me.TLPLu0.SuspendLayout()
		CType(Me.DG0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PGridMateXGrupos.SuspendLayout()
		CType(Me.DGMateGrupos, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PContraTurno.SuspendLayout()
		Me.PLu4.SuspendLayout()
		Me.TLPLu4.SuspendLayout()
		CType(Me.DG4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PHora4.SuspendLayout()
		Me.PHora3.SuspendLayout()
		Me.PVi2.SuspendLayout()
		Me.TLPVi2.SuspendLayout()
		CType(Me.DG22, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PHora2.SuspendLayout()
		Me.PLu1.SuspendLayout()
		Me.TLPLu1.SuspendLayout()
		CType(Me.DG1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PHora1.SuspendLayout()
		Me.PSabado.SuspendLayout()
		Me.PViernes.SuspendLayout()
		Me.PJueves.SuspendLayout()
		Me.PMiercoles.SuspendLayout()
		Me.PMartes.SuspendLayout()
		Me.PEncabezados.SuspendLayout()
		Me.PLunes.SuspendLayout()
		Me.PHora0.SuspendLayout()
		Me.PMa0.SuspendLayout()
		Me.TLPMa0.SuspendLayout()
		CType(Me.DG5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PPromos.SuspendLayout()
		Me.PLu2.SuspendLayout()
		Me.TLPLu2.SuspendLayout()
		CType(Me.DG2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PLu3.SuspendLayout()
		Me.TLPLu3.SuspendLayout()
		CType(Me.DG3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MenuCBTit.SuspendLayout()
		Me.MenuCBPaC.SuspendLayout()
		Me.SuspendLayout()
		'
		'TLPGeneral
		'
		Me.TLPGeneral.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
		Me.TLPGeneral.ColumnCount = 7
		Me.TLPGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
		Me.TLPGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
		Me.TLPGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
		Me.TLPGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
		Me.TLPGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
		Me.TLPGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
		Me.TLPGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
		Me.TLPGeneral.Controls.Add(Me.PSa4, 6, 6)
		Me.TLPGeneral.Controls.Add(Me.PVi4, 5, 6)
		Me.TLPGeneral.Controls.Add(Me.PJu4, 4, 6)
		Me.TLPGeneral.Controls.Add(Me.PMi4, 3, 6)
		Me.TLPGeneral.Controls.Add(Me.PMa4, 2, 6)
		Me.TLPGeneral.Controls.Add(Me.PSa3, 6, 5)
		Me.TLPGeneral.Controls.Add(Me.PVi3, 5, 5)
		Me.TLPGeneral.Controls.Add(Me.PJu3, 4, 5)
		Me.TLPGeneral.Controls.Add(Me.PMi3, 3, 5)
		Me.TLPGeneral.Controls.Add(Me.PMa3, 2, 5)
		Me.TLPGeneral.Controls.Add(Me.PSa2, 6, 4)
		Me.TLPGeneral.Controls.Add(Me.PJu2, 4, 4)
		Me.TLPGeneral.Controls.Add(Me.PMi2, 3, 4)
		Me.TLPGeneral.Controls.Add(Me.PMa2, 2, 4)
		Me.TLPGeneral.Controls.Add(Me.PSa1, 6, 3)
		Me.TLPGeneral.Controls.Add(Me.PVi1, 5, 3)
		Me.TLPGeneral.Controls.Add(Me.PJu1, 4, 3)
		Me.TLPGeneral.Controls.Add(Me.PMi1, 3, 3)
		Me.TLPGeneral.Controls.Add(Me.PMa1, 2, 3)
		Me.TLPGeneral.Controls.Add(Me.PSa0, 6, 2)
		Me.TLPGeneral.Controls.Add(Me.PVi0, 5, 2)
		Me.TLPGeneral.Controls.Add(Me.PJu0, 4, 2)
		Me.TLPGeneral.Controls.Add(Me.PMi0, 3, 2)
		Me.TLPGeneral.Controls.Add(Me.PLu0, 1, 2)
		Me.TLPGeneral.Controls.Add(Me.PGridMateXGrupos, 1, 7)
		Me.TLPGeneral.Controls.Add(Me.PContraTurno, 0, 7)
		Me.TLPGeneral.Controls.Add(Me.PLu4, 1, 6)
		Me.TLPGeneral.Controls.Add(Me.PHora4, 0, 6)
		Me.TLPGeneral.Controls.Add(Me.PHora3, 0, 5)
		Me.TLPGeneral.Controls.Add(Me.PVi2, 5, 4)
		Me.TLPGeneral.Controls.Add(Me.PHora2, 0, 4)
		Me.TLPGeneral.Controls.Add(Me.PLu1, 1, 3)
		Me.TLPGeneral.Controls.Add(Me.PHora1, 0, 3)
		Me.TLPGeneral.Controls.Add(Me.P00, 0, 1)
		Me.TLPGeneral.Controls.Add(Me.PSabado, 6, 1)
		Me.TLPGeneral.Controls.Add(Me.PViernes, 5, 1)
		Me.TLPGeneral.Controls.Add(Me.PJueves, 4, 1)
		Me.TLPGeneral.Controls.Add(Me.PMiercoles, 3, 1)
		Me.TLPGeneral.Controls.Add(Me.PMartes, 2, 1)
		Me.TLPGeneral.Controls.Add(Me.PEncabezados, 0, 0)
		Me.TLPGeneral.Controls.Add(Me.PLunes, 1, 1)
		Me.TLPGeneral.Controls.Add(Me.PHora0, 0, 2)
		Me.TLPGeneral.Controls.Add(Me.PMa0, 2, 2)
		Me.TLPGeneral.Controls.Add(Me.PPromos, 6, 7)
		Me.TLPGeneral.Controls.Add(Me.PLu2, 1, 4)
		Me.TLPGeneral.Controls.Add(Me.PLu3, 1, 5)
		Me.TLPGeneral.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLPGeneral.Location = New System.Drawing.Point(0, 0)
		Me.TLPGeneral.Name = "TLPGeneral"
		Me.TLPGeneral.RowCount = 13
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
		Me.TLPGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
		Me.TLPGeneral.Size = New System.Drawing.Size(984, 661)
		Me.TLPGeneral.TabIndex = 0
		'
		'PSa4
		'
		Me.PSa4.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.PSa4.Controls.Add(Me.TLPSa4)
		Me.PSa4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PSa4.Location = New System.Drawing.Point(830, 400)
		Me.PSa4.Name = "PSa4"
		Me.PSa4.Size = New System.Drawing.Size(150, 74)
		Me.PSa4.TabIndex = 72
		Me.PSa4.Tag = "28"
		'
		'TLPSa4
		'
		Me.TLPSa4.ColumnCount = 4
		Me.TLPSa4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPSa4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPSa4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPSa4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPSa4.Controls.Add(Me.DG28, 0, 1)
		Me.TLPSa4.Controls.Add(Me.BHsSa4, 3, 0)
		Me.TLPSa4.Controls.Add(Me.BReseSa4, 2, 0)
		Me.TLPSa4.Controls.Add(Me.BProfeSa4, 1, 0)
		Me.TLPSa4.Controls.Add(Me.BMateSa4, 0, 0)
		Me.TLPSa4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLPSa4.Location = New System.Drawing.Point(0, 0)
		Me.TLPSa4.Name = "TLPSa4"
		Me.TLPSa4.RowCount = 2
		Me.TLPSa4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
		Me.TLPSa4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
		Me.TLPSa4.Size = New System.Drawing.Size(150, 74)
		Me.TLPSa4.TabIndex = 3
		Me.TLPSa4.Tag = "TLPLu1"
		'
		'DG28
		'
		Me.DG28.AllowUserToAddRows = False
		Me.DG28.AllowUserToDeleteRows = False
		Me.DG28.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DG28.ColumnHeadersVisible = False
		Me.DG28.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn55, Me.DataGridViewTextBoxColumn56})
		Me.TLPSa4.SetColumnSpan(Me.DG28, 4)
		Me.DG28.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DG28.Location = New System.Drawing.Point(3, 28)
		Me.DG28.Name = "DG28"
		Me.DG28.ReadOnly = True
		Me.DG28.RowHeadersVisible = False
		Me.DG28.Size = New System.Drawing.Size(144, 43)
		Me.DG28.TabIndex = 9
		Me.DG28.Tag = "0"
		'
		'DataGridViewTextBoxColumn55
		'
		Me.DataGridViewTextBoxColumn55.HeaderText = "c00"
		Me.DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
		Me.DataGridViewTextBoxColumn55.ReadOnly = True
		Me.DataGridViewTextBoxColumn55.Width = 20
		'
		'DataGridViewTextBoxColumn56
		'
		Me.DataGridViewTextBoxColumn56.HeaderText = "c01"
		Me.DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
		Me.DataGridViewTextBoxColumn56.ReadOnly = True
		Me.DataGridViewTextBoxColumn56.Width = 95
		'
		'BHsSa4
		'
		Me.BHsSa4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BHsSa4.ContextMenuStrip = Me.MenuHs
		Me.BHsSa4.Location = New System.Drawing.Point(127, 3)
		Me.BHsSa4.Name = "BHsSa4"
		Me.BHsSa4.Size = New System.Drawing.Size(20, 19)
		Me.BHsSa4.TabIndex = 6
		Me.BHsSa4.Text = "1"
		Me.BHsSa4.UseVisualStyleBackColor = True
		'
		'MenuHs
		'
		Me.MenuHs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tool1Hs, Me.Tool2Hs, Me.Tool3Hs, Me.Tool4Hs})
		Me.MenuHs.Name = "MenuHs"
		Me.MenuHs.Size = New System.Drawing.Size(81, 92)
		'
		'Tool1Hs
		'
		Me.Tool1Hs.Name = "Tool1Hs"
		Me.Tool1Hs.Size = New System.Drawing.Size(80, 22)
		Me.Tool1Hs.Text = "1"
		'
		'Tool2Hs
		'
		Me.Tool2Hs.Name = "Tool2Hs"
		Me.Tool2Hs.Size = New System.Drawing.Size(80, 22)
		Me.Tool2Hs.Text = "2"
		'
		'Tool3Hs
		'
		Me.Tool3Hs.Name = "Tool3Hs"
		Me.Tool3Hs.Size = New System.Drawing.Size(80, 22)
		Me.Tool3Hs.Text = "3"
		'
		'Tool4Hs
		'
		Me.Tool4Hs.Name = "Tool4Hs"
		Me.Tool4Hs.Size = New System.Drawing.Size(80, 22)
		Me.Tool4Hs.Text = "4"
		'
		'BReseSa4
		'
		Me.BReseSa4.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.BReseSa4.Location = New System.Drawing.Point(82, 3)
		Me.BReseSa4.Name = "BReseSa4"
		Me.BReseSa4.Size = New System.Drawing.Size(20, 19)
		Me.BReseSa4.TabIndex = 5
		Me.BReseSa4.Text = "R"
		Me.BReseSa4.UseVisualStyleBackColor = True
		'
		'BProfeSa4
		'
		Me.BProfeSa4.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.BProfeSa4.Location = New System.Drawing.Point(45, 3)
		Me.BProfeSa4.Name = "BProfeSa4"
		Me.BProfeSa4.Size = New System.Drawing.Size(20, 19)
		Me.BProfeSa4.TabIndex = 4
		Me.BProfeSa4.Text = "P"
		Me.BProfeSa4.UseVisualStyleBackColor = True
		'
		'BMateSa4
		'
		Me.BMateSa4.Location = New System.Drawing.Point(3, 3)
		Me.BMateSa4.Name = "BMateSa4"
		Me.BMateSa4.Size = New System.Drawing.Size(20, 19)
		Me.BMateSa4.TabIndex = 3
		Me.BMateSa4.Text = "M"
		Me.BMateSa4.UseVisualStyleBackColor = True
		'
		'PVi4
		'
		Me.PVi4.BackColor = System.Drawing.Color.White
		Me.PVi4.Controls.Add(Me.TLPVi4)
		Me.PVi4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PVi4.Location = New System.Drawing.Point(675, 400)
		Me.PVi4.Name = "PVi4"
		Me.PVi4.Size = New System.Drawing.Size(148, 74)
		Me.PVi4.TabIndex = 71
		Me.PVi4.Tag = "24"
		'
		'TLPVi4
		'
		Me.TLPVi4.ColumnCount = 4
		Me.TLPVi4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPVi4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPVi4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPVi4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPVi4.Controls.Add(Me.DG24, 0, 1)
		Me.TLPVi4.Controls.Add(Me.BHsVi4, 3, 0)
		Me.TLPVi4.Controls.Add(Me.BReseVi4, 2, 0)
		Me.TLPVi4.Controls.Add(Me.BProfeVi4, 1, 0)
		Me.TLPVi4.Controls.Add(Me.BMateVi4, 0, 0)
		Me.TLPVi4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLPVi4.Location = New System.Drawing.Point(0, 0)
		Me.TLPVi4.Name = "TLPVi4"
		Me.TLPVi4.RowCount = 2
		Me.TLPVi4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
		Me.TLPVi4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
		Me.TLPVi4.Size = New System.Drawing.Size(148, 74)
		Me.TLPVi4.TabIndex = 3
		Me.TLPVi4.Tag = "TLPLu1"
		'
		'DG24
		'
		Me.DG24.AllowUserToAddRows = False
		Me.DG24.AllowUserToDeleteRows = False
		Me.DG24.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DG24.ColumnHeadersVisible = False
		Me.DG24.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn47, Me.DataGridViewTextBoxColumn48})
		Me.TLPVi4.SetColumnSpan(Me.DG24, 4)
		Me.DG24.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DG24.Location = New System.Drawing.Point(3, 28)
		Me.DG24.Name = "DG24"
		Me.DG24.ReadOnly = True
		Me.DG24.RowHeadersVisible = False
		Me.DG24.Size = New System.Drawing.Size(142, 43)
		Me.DG24.TabIndex = 9
		Me.DG24.Tag = "0"
		'
		'DataGridViewTextBoxColumn47
		'
		Me.DataGridViewTextBoxColumn47.HeaderText = "c00"
		Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
		Me.DataGridViewTextBoxColumn47.ReadOnly = True
		Me.DataGridViewTextBoxColumn47.Width = 20
		'
		'DataGridViewTextBoxColumn48
		'
		Me.DataGridViewTextBoxColumn48.HeaderText = "c01"
		Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
		Me.DataGridViewTextBoxColumn48.ReadOnly = True
		Me.DataGridViewTextBoxColumn48.Width = 95
		'
		'BHsVi4
		'
		Me.BHsVi4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BHsVi4.ContextMenuStrip = Me.MenuHs
		Me.BHsVi4.Location = New System.Drawing.Point(125, 3)
		Me.BHsVi4.Name = "BHsVi4"
		Me.BHsVi4.Size = New System.Drawing.Size(20, 19)
		Me.BHsVi4.TabIndex = 6
		Me.BHsVi4.Text = "1"
		Me.BHsVi4.UseVisualStyleBackColor = True
		'
		'BReseVi4
		'
		Me.BReseVi4.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.BReseVi4.Location = New System.Drawing.Point(82, 3)
		Me.BReseVi4.Name = "BReseVi4"
		Me.BReseVi4.Size = New System.Drawing.Size(20, 19)
		Me.BReseVi4.TabIndex = 5
		Me.BReseVi4.Text = "R"
		Me.BReseVi4.UseVisualStyleBackColor = True
		'
		'BProfeVi4
		'
		Me.BProfeVi4.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.BProfeVi4.Location = New System.Drawing.Point(45, 3)
		Me.BProfeVi4.Name = "BProfeVi4"
		Me.BProfeVi4.Size = New System.Drawing.Size(20, 19)
		Me.BProfeVi4.TabIndex = 4
		Me.BProfeVi4.Text = "P"
		Me.BProfeVi4.UseVisualStyleBackColor = True
		'
		'BMateVi4
		'
		Me.BMateVi4.Location = New System.Drawing.Point(3, 3)
		Me.BMateVi4.Name = "BMateVi4"
		Me.BMateVi4.Size = New System.Drawing.Size(20, 19)
		Me.BMateVi4.TabIndex = 3
		Me.BMateVi4.Text = "M"
		Me.BMateVi4.UseVisualStyleBackColor = True
		'
		'PJu4
		'
		Me.PJu4.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.PJu4.Controls.Add(Me.TLPJu4)
		Me.PJu4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PJu4.Location = New System.Drawing.Point(520, 400)
		Me.PJu4.Name = "PJu4"
		Me.PJu4.Size = New System.Drawing.Size(148, 74)
		Me.PJu4.TabIndex = 70
		Me.PJu4.Tag = "19"
		'
		'TLPJu4
		'
		Me.TLPJu4.ColumnCount = 4
		Me.TLPJu4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPJu4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPJu4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPJu4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPJu4.Controls.Add(Me.DG19, 0, 1)
		Me.TLPJu4.Controls.Add(Me.BHsJu4, 3, 0)
		Me.TLPJu4.Controls.Add(Me.BReseJu4, 2, 0)
		Me.TLPJu4.Controls.Add(Me.BProfeJu4, 1, 0)
		Me.TLPJu4.Controls.Add(Me.BMateJu4, 0, 0)
		Me.TLPJu4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLPJu4.Location = New System.Drawing.Point(0, 0)
		Me.TLPJu4.Name = "TLPJu4"
		Me.TLPJu4.RowCount = 2
		Me.TLPJu4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
		Me.TLPJu4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
		Me.TLPJu4.Size = New System.Drawing.Size(148, 74)
		Me.TLPJu4.TabIndex = 3
		Me.TLPJu4.Tag = "TLPLu1"
		'
		'DG19
		'
		Me.DG19.AllowUserToAddRows = False
		Me.DG19.AllowUserToDeleteRows = False
		Me.DG19.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DG19.ColumnHeadersVisible = False
		Me.DG19.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38})
		Me.TLPJu4.SetColumnSpan(Me.DG19, 4)
		Me.DG19.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DG19.Location = New System.Drawing.Point(3, 28)
		Me.DG19.Name = "DG19"
		Me.DG19.ReadOnly = True
		Me.DG19.RowHeadersVisible = False
		Me.DG19.Size = New System.Drawing.Size(142, 43)
		Me.DG19.TabIndex = 9
		Me.DG19.Tag = "0"
		'
		'DataGridViewTextBoxColumn37
		'
		Me.DataGridViewTextBoxColumn37.HeaderText = "c00"
		Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
		Me.DataGridViewTextBoxColumn37.ReadOnly = True
		Me.DataGridViewTextBoxColumn37.Width = 20
		'
		'DataGridViewTextBoxColumn38
		'
		Me.DataGridViewTextBoxColumn38.HeaderText = "c01"
		Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
		Me.DataGridViewTextBoxColumn38.ReadOnly = True
		Me.DataGridViewTextBoxColumn38.Width = 95
		'
		'BHsJu4
		'
		Me.BHsJu4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BHsJu4.ContextMenuStrip = Me.MenuHs
		Me.BHsJu4.Location = New System.Drawing.Point(125, 3)
		Me.BHsJu4.Name = "BHsJu4"
		Me.BHsJu4.Size = New System.Drawing.Size(20, 19)
		Me.BHsJu4.TabIndex = 6
		Me.BHsJu4.Text = "1"
		Me.BHsJu4.UseVisualStyleBackColor = True
		'
		'BReseJu4
		'
		Me.BReseJu4.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.BReseJu4.Location = New System.Drawing.Point(82, 3)
		Me.BReseJu4.Name = "BReseJu4"
		Me.BReseJu4.Size = New System.Drawing.Size(20, 19)
		Me.BReseJu4.TabIndex = 5
		Me.BReseJu4.Text = "R"
		Me.BReseJu4.UseVisualStyleBackColor = True
		'
		'BProfeJu4
		'
		Me.BProfeJu4.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.BProfeJu4.Location = New System.Drawing.Point(45, 3)
		Me.BProfeJu4.Name = "BProfeJu4"
		Me.BProfeJu4.Size = New System.Drawing.Size(20, 19)
		Me.BProfeJu4.TabIndex = 4
		Me.BProfeJu4.Text = "P"
		Me.BProfeJu4.UseVisualStyleBackColor = True
		'
		'BMateJu4
		'
		Me.BMateJu4.Location = New System.Drawing.Point(3, 3)
		Me.BMateJu4.Name = "BMateJu4"
		Me.BMateJu4.Size = New System.Drawing.Size(20, 19)
		Me.BMateJu4.TabIndex = 3
		Me.BMateJu4.Text = "M"
		Me.BMateJu4.UseVisualStyleBackColor = True
		'
		'PMi4
		'
		Me.PMi4.BackColor = System.Drawing.Color.White
		Me.PMi4.Controls.Add(Me.TLPMi4)
		Me.PMi4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PMi4.Location = New System.Drawing.Point(365, 400)
		Me.PMi4.Name = "PMi4"
		Me.PMi4.Size = New System.Drawing.Size(148, 74)
		Me.PMi4.TabIndex = 69
		Me.PMi4.Tag = "14"
		'
		'TLPMi4
		'
		Me.TLPMi4.ColumnCount = 4
		Me.TLPMi4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPMi4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPMi4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPMi4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPMi4.Controls.Add(Me.DG14, 0, 1)
		Me.TLPMi4.Controls.Add(Me.BHsMi4, 3, 0)
		Me.TLPMi4.Controls.Add(Me.BReseMi4, 2, 0)
		Me.TLPMi4.Controls.Add(Me.BProfeMi4, 1, 0)
		Me.TLPMi4.Controls.Add(Me.BMateMi4, 0, 0)
		Me.TLPMi4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLPMi4.Location = New System.Drawing.Point(0, 0)
		Me.TLPMi4.Name = "TLPMi4"
		Me.TLPMi4.RowCount = 2
		Me.TLPMi4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
		Me.TLPMi4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
		Me.TLPMi4.Size = New System.Drawing.Size(148, 74)
		Me.TLPMi4.TabIndex = 3
		Me.TLPMi4.Tag = "TLPLu1"
		'
		'DG14
		'
		Me.DG14.AllowUserToAddRows = False
		Me.DG14.AllowUserToDeleteRows = False
		Me.DG14.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DG14.ColumnHeadersVisible = False
		Me.DG14.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28})
		Me.TLPMi4.SetColumnSpan(Me.DG14, 4)
		Me.DG14.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DG14.Location = New System.Drawing.Point(3, 28)
		Me.DG14.Name = "DG14"
		Me.DG14.ReadOnly = True
		Me.DG14.RowHeadersVisible = False
		Me.DG14.Size = New System.Drawing.Size(142, 43)
		Me.DG14.TabIndex = 9
		Me.DG14.Tag = "0"
		'
		'DataGridViewTextBoxColumn27
		'
		Me.DataGridViewTextBoxColumn27.HeaderText = "c00"
		Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
		Me.DataGridViewTextBoxColumn27.ReadOnly = True
		Me.DataGridViewTextBoxColumn27.Width = 20
		'
		'DataGridViewTextBoxColumn28
		'
		Me.DataGridViewTextBoxColumn28.HeaderText = "c01"
		Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
		Me.DataGridViewTextBoxColumn28.ReadOnly = True
		Me.DataGridViewTextBoxColumn28.Width = 95
		'
		'BHsMi4
		'
		Me.BHsMi4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BHsMi4.ContextMenuStrip = Me.MenuHs
		Me.BHsMi4.Location = New System.Drawing.Point(125, 3)
		Me.BHsMi4.Name = "BHsMi4"
		Me.BHsMi4.Size = New System.Drawing.Size(20, 19)
		Me.BHsMi4.TabIndex = 6
		Me.BHsMi4.Text = "1"
		Me.BHsMi4.UseVisualStyleBackColor = True
		'
		'BReseMi4
		'
		Me.BReseMi4.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.BReseMi4.Location = New System.Drawing.Point(82, 3)
		Me.BReseMi4.Name = "BReseMi4"
		Me.BReseMi4.Size = New System.Drawing.Size(20, 19)
		Me.BReseMi4.TabIndex = 5
		Me.BReseMi4.Text = "R"
		Me.BReseMi4.UseVisualStyleBackColor = True
		'
		'BProfeMi4
		'
		Me.BProfeMi4.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.BProfeMi4.Location = New System.Drawing.Point(45, 3)
		Me.BProfeMi4.Name = "BProfeMi4"
		Me.BProfeMi4.Size = New System.Drawing.Size(20, 19)
		Me.BProfeMi4.TabIndex = 4
		Me.BProfeMi4.Text = "P"
		Me.BProfeMi4.UseVisualStyleBackColor = True
		'
		'BMateMi4
		'
		Me.BMateMi4.Location = New System.Drawing.Point(3, 3)
		Me.BMateMi4.Name = "BMateMi4"
		Me.BMateMi4.Size = New System.Drawing.Size(20, 19)
		Me.BMateMi4.TabIndex = 3
		Me.BMateMi4.Text = "M"
		Me.BMateMi4.UseVisualStyleBackColor = True
		'
		'PMa4
		'
		Me.PMa4.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.PMa4.Controls.Add(Me.TLPMa4)
		Me.PMa4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PMa4.Location = New System.Drawing.Point(210, 400)
		Me.PMa4.Name = "PMa4"
		Me.PMa4.Size = New System.Drawing.Size(148, 74)
		Me.PMa4.TabIndex = 68
		Me.PMa4.Tag = "9"
		'
		'TLPMa4
		'
		Me.TLPMa4.ColumnCount = 4
		Me.TLPMa4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPMa4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPMa4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPMa4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLPMa4.Controls.Add(Me.DG9, 0, 1)
		Me.TLPMa4.Controls.Add(Me.BHsMa4, 3, 0)
		Me.TLPMa4.Controls.Add(Me.BReseMa4, 2, 0)
		Me.TLPMa4.Controls.Add(Me.BProfeMa4, 1, 0)
		Me.TLPMa4.Controls.Add(Me.BMateMa4, 0, 0)
		Me.TLPMa4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLPMa4.Location = New System.Drawing.Point(0, 0)
		Me.TLPMa4.Name = "TLPMa4"
		Me.TLPMa4.RowCount = 2
		Me.TLPMa4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
		Me.TLPMa4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
		Me.TLPMa4.Size = New System.Drawing.Size(148, 74)
		Me.TLPMa4.TabIndex = 3
		Me.TLPMa4.Tag = "TLPLu1"
		InitializeComponentPart2()
		InitializeComponentPart3()
		InitializeComponentPart4()
		InitializeComponentPart5()
	End Sub
End Class
