Option Explicit On
Option Strict On

#Region " Namespace Imports "

Imports System
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports System.Text.StringBuilder
Imports System.Drawing
Imports Microsoft.VisualBasic.Logging
Imports System.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Globalization

#End Region

Partial Public Class DataControl
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataControl))
        Me.txtRef = New System.Windows.Forms.TextBox()
        Me.objds_pKa = New ds_pKa()
        Me.txtSolvent = New System.Windows.Forms.TextBox()
        Me.daSaved_pKaTable = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand4 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbConnection4 = New System.Data.OleDb.OleDbConnection()
        Me.OleDbInsertCommand4 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand4 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand4 = New System.Data.OleDb.OleDbCommand()
        Me.picAcidStructure = New System.Windows.Forms.PictureBox()
        Me.cmdCompoundStructure = New System.Windows.Forms.Button()
        Me.picStructure = New System.Windows.Forms.PictureBox()
        Me.txt_pKaValue = New System.Windows.Forms.TextBox()
        Me.cboName = New System.Windows.Forms.ComboBox()
        Me.txtCompoundName = New System.Windows.Forms.TextBox()
        Me.txtMoleWeight = New System.Windows.Forms.TextBox()
        Me.txtMolFormula = New System.Windows.Forms.TextBox()
        Me.txtName_ID = New System.Windows.Forms.TextBox()
        Me.txtValueSuppliedBy = New System.Windows.Forms.TextBox()
        Me.txtCompoundAlphaName = New System.Windows.Forms.TextBox()
        Me.lblRef = New System.Windows.Forms.Label()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.lst_pKa = New System.Windows.Forms.ListBox()
        Me.lblHNumber = New System.Windows.Forms.Label()
        Me.lbl_pKaValue = New System.Windows.Forms.Label()
        Me.lblSolvent = New System.Windows.Forms.Label()
        Me.lstHNumber = New System.Windows.Forms.ListBox()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.cmdCancelAll = New System.Windows.Forms.Button()
        Me.lblCompoundAlphaName = New System.Windows.Forms.Label()
        Me.lblCompoundName = New System.Windows.Forms.Label()
        Me.lblName_ID = New System.Windows.Forms.Label()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.lblMolFormula = New System.Windows.Forms.Label()
        Me.grdpKa = New System.Windows.Forms.DataGrid()
        Me.OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbConnection3 = New System.Data.OleDb.OleDbConnection()
        Me.OleDbInsertCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.cmdNavFirst = New System.Windows.Forms.Button()
        Me.cmdNavPrev = New System.Windows.Forms.Button()
        Me.lblNavLocation = New System.Windows.Forms.Label()
        Me.cmdNavNext = New System.Windows.Forms.Button()
        Me.cmdLast = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblValueSuppliedBy = New System.Windows.Forms.Label()
        Me.lblMoleWeight = New System.Windows.Forms.Label()
        Me.lblCompoundStructure = New System.Windows.Forms.Label()
        Me.cmdWriteToFile = New System.Windows.Forms.Button()
        Me.cmdDelete_pKavalue = New System.Windows.Forms.Button()
        Me.sfdSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.cmdAdd_pKaValue = New System.Windows.Forms.Button()
        Me.chkManualMWt = New System.Windows.Forms.CheckBox()
        Me.lblManualMW = New System.Windows.Forms.Label()
        Me.lblConjugateBase = New System.Windows.Forms.Label()
        Me.lblConjAcid = New System.Windows.Forms.Label()
        Me.picBaseStructure = New System.Windows.Forms.PictureBox()
        Me.cmdNavFirstAccelerator = New System.Windows.Forms.Button()
        Me.cmdNavLastAccelerator = New System.Windows.Forms.Button()
        Me.daSavedNameTable = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand3 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand3 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand3 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand3 = New System.Data.OleDb.OleDbCommand()
        Me.cmdNavNextAccelerator = New System.Windows.Forms.Button()
        Me.cmdNavPreviousAccelerator = New System.Windows.Forms.Button()
        Me.ofdOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.cmdReadFile = New System.Windows.Forms.Button()
        Me.OleDbDataAdapter2 = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.DsSaved1 = New dsSaved()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdFilter = New System.Windows.Forms.Button()
        Me.grdFilter = New System.Windows.Forms.DataGrid()
        Me.cboFind = New System.Windows.Forms.ComboBox()
        Me.txtFindName = New System.Windows.Forms.TextBox()
        Me.lblFindList = New System.Windows.Forms.Label()
        Me.cmdShowGrids = New System.Windows.Forms.Button()
        Me.cmdNavAccMoveFirst = New System.Windows.Forms.Button()
        Me.cmdNavAccMovePrevious = New System.Windows.Forms.Button()
        Me.cmdNavAccMoveNext = New System.Windows.Forms.Button()
        Me.cmdNavAccMoveLast = New System.Windows.Forms.Button()
        Me.txtFindMolFormula = New System.Windows.Forms.TextBox()
        Me.opFindName = New System.Windows.Forms.RadioButton()
        Me.opFindMolFormula = New System.Windows.Forms.RadioButton()
        Me.cmdRestore = New System.Windows.Forms.Button()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.mnsMainMenu = New System.Windows.Forms.MenuStrip()
        Me.mnsFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsFileSwitchToUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsFileShowInSystemTray = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsEditPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsEditSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnsEditEditRecord = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsEditUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsEditAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsEditDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsEditCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsEditCancelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsEditAddpKaValue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsEditDeletePKaValue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsEditRestoreCurrent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsReposition = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsRepositionMoveFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsRepositionMovePrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsRepositionMoveNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsRepositionMoveLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsHelpPKaViewHelpIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsHelpAboutPKaView = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.objds_pKa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAcidStructure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStructure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdpKa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBaseStructure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsSaved1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnsMainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtRef
        '
        Me.txtRef.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.objds_pKa, "Name.rlnName_pKa.Reference", True))
        Me.txtRef.Location = New System.Drawing.Point(20, 549)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.ReadOnly = True
        Me.txtRef.Size = New System.Drawing.Size(256, 20)
        Me.txtRef.TabIndex = 17
        Me.txtRef.Text = "TextBox1"
        '
        'objds_pKa
        '
        Me.objds_pKa.DataSetName = "ds_pKa"
        Me.objds_pKa.Locale = New System.Globalization.CultureInfo("en-US")
        Me.objds_pKa.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'txtSolvent
        '
        Me.txtSolvent.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.objds_pKa, "Name.rlnName_pKa.Solvent", True))
        Me.txtSolvent.Location = New System.Drawing.Point(20, 485)
        Me.txtSolvent.Name = "txtSolvent"
        Me.txtSolvent.ReadOnly = True
        Me.txtSolvent.Size = New System.Drawing.Size(88, 20)
        Me.txtSolvent.TabIndex = 15
        Me.txtSolvent.Text = "Solvent"
        '
        'daSaved_pKaTable
        '
        Me.daSaved_pKaTable.DeleteCommand = Me.OleDbDeleteCommand4
        Me.daSaved_pKaTable.InsertCommand = Me.OleDbInsertCommand4
        Me.daSaved_pKaTable.SelectCommand = Me.OleDbSelectCommand4
        Me.daSaved_pKaTable.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "pKa", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Name_ID", "Name_ID"), New System.Data.Common.DataColumnMapping("pKa_ID", "pKa_ID"), New System.Data.Common.DataColumnMapping("pKa_No", "pKa_No"), New System.Data.Common.DataColumnMapping("pKa_Value", "pKa_Value"), New System.Data.Common.DataColumnMapping("Reference", "Reference"), New System.Data.Common.DataColumnMapping("Solvent", "Solvent")})})
        Me.daSaved_pKaTable.UpdateCommand = Me.OleDbUpdateCommand4
        '
        'OleDbDeleteCommand4
        '
        Me.OleDbDeleteCommand4.CommandText = resources.GetString("OleDbDeleteCommand4.CommandText")
        Me.OleDbDeleteCommand4.Connection = Me.OleDbConnection4
        Me.OleDbDeleteCommand4.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_pKa_ID", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Name_ID1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Reference", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Reference", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Reference1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Reference", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Solvent", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Solvent", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Solvent1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Solvent", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_No", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_No", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_No1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_No", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_Value", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_Value", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_Value1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_Value", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbConnection4
        '
        Me.OleDbConnection4.ConnectionString = resources.GetString("OleDbConnection4.ConnectionString")
        '
        'OleDbInsertCommand4
        '
        Me.OleDbInsertCommand4.CommandText = "INSERT INTO pKa(Name_ID, pKa_ID, pKa_No, pKa_Value, Reference, Solvent) VALUES (?, " & _
            "?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand4.Connection = Me.OleDbConnection4
        Me.OleDbInsertCommand4.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, "Name_ID"), New System.Data.OleDb.OleDbParameter("pKa_ID", System.Data.OleDb.OleDbType.[Integer], 0, "pKa_ID"), New System.Data.OleDb.OleDbParameter("pKa_No", System.Data.OleDb.OleDbType.[Integer], 0, "pKa_No"), New System.Data.OleDb.OleDbParameter("pKa_Value", System.Data.OleDb.OleDbType.VarWChar, 10, "pKa_Value"), New System.Data.OleDb.OleDbParameter("Reference", System.Data.OleDb.OleDbType.VarWChar, 100, "Reference"), New System.Data.OleDb.OleDbParameter("Solvent", System.Data.OleDb.OleDbType.VarWChar, 50, "Solvent")})
        '
        'OleDbSelectCommand4
        '
        Me.OleDbSelectCommand4.CommandText = "SELECT Name_ID, pKa_ID, pKa_No, pKa_Value, Reference, Solvent FROM pKa ORDER BY p" & _
            "Ka_No"
        Me.OleDbSelectCommand4.Connection = Me.OleDbConnection4
        '
        'OleDbUpdateCommand4
        '
        Me.OleDbUpdateCommand4.CommandText = resources.GetString("OleDbUpdateCommand4.CommandText")
        Me.OleDbUpdateCommand4.Connection = Me.OleDbConnection4
        Me.OleDbUpdateCommand4.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, "Name_ID"), New System.Data.OleDb.OleDbParameter("pKa_ID", System.Data.OleDb.OleDbType.[Integer], 0, "pKa_ID"), New System.Data.OleDb.OleDbParameter("pKa_No", System.Data.OleDb.OleDbType.[Integer], 0, "pKa_No"), New System.Data.OleDb.OleDbParameter("pKa_Value", System.Data.OleDb.OleDbType.VarWChar, 10, "pKa_Value"), New System.Data.OleDb.OleDbParameter("Reference", System.Data.OleDb.OleDbType.VarWChar, 100, "Reference"), New System.Data.OleDb.OleDbParameter("Solvent", System.Data.OleDb.OleDbType.VarWChar, 50, "Solvent"), New System.Data.OleDb.OleDbParameter("Original_pKa_ID", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Name_ID1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Reference", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Reference", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Reference1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Reference", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Solvent", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Solvent", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Solvent1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Solvent", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_No", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_No", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_No1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_No", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_Value", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_Value", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_Value1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_Value", System.Data.DataRowVersion.Original, Nothing)})
        '
        'picAcidStructure
        '
        Me.picAcidStructure.Location = New System.Drawing.Point(228, 389)
        Me.picAcidStructure.Name = "picAcidStructure"
        Me.picAcidStructure.Size = New System.Drawing.Size(104, 104)
        Me.picAcidStructure.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAcidStructure.TabIndex = 104
        Me.picAcidStructure.TabStop = False
        '
        'cmdCompoundStructure
        '
        Me.cmdCompoundStructure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCompoundStructure.Location = New System.Drawing.Point(596, 112)
        Me.cmdCompoundStructure.Name = "cmdCompoundStructure"
        Me.cmdCompoundStructure.Size = New System.Drawing.Size(120, 24)
        Me.cmdCompoundStructure.TabIndex = 103
        Me.cmdCompoundStructure.Text = "Compound Structure"
        Me.cmdCompoundStructure.Visible = False
        '
        'picStructure
        '
        Me.picStructure.Location = New System.Drawing.Point(596, 181)
        Me.picStructure.Name = "picStructure"
        Me.picStructure.Size = New System.Drawing.Size(104, 96)
        Me.picStructure.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStructure.TabIndex = 102
        Me.picStructure.TabStop = False
        '
        'txt_pKaValue
        '
        Me.txt_pKaValue.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.objds_pKa, "Name.rlnName_pKa.pKa_Value", True))
        Me.txt_pKaValue.Location = New System.Drawing.Point(20, 445)
        Me.txt_pKaValue.Name = "txt_pKaValue"
        Me.txt_pKaValue.ReadOnly = True
        Me.txt_pKaValue.Size = New System.Drawing.Size(88, 20)
        Me.txt_pKaValue.TabIndex = 13
        Me.txt_pKaValue.Text = "TextBox1"
        '
        'cboName
        '
        Me.cboName.DataSource = Me.objds_pKa
        Me.cboName.DisplayMember = "Name.CompoundAlphaName"
        Me.cboName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cboName.DropDownWidth = 400
        Me.cboName.Location = New System.Drawing.Point(12, 93)
        Me.cboName.Name = "cboName"
        Me.cboName.Size = New System.Drawing.Size(440, 208)
        Me.cboName.TabIndex = 2
        Me.cboName.ValueMember = "Name.MoleWeight"
        '
        'txtCompoundName
        '
        Me.txtCompoundName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.objds_pKa, "Name.CompoundName", True))
        Me.txtCompoundName.Location = New System.Drawing.Point(12, 325)
        Me.txtCompoundName.Multiline = True
        Me.txtCompoundName.Name = "txtCompoundName"
        Me.txtCompoundName.ReadOnly = True
        Me.txtCompoundName.Size = New System.Drawing.Size(440, 32)
        Me.txtCompoundName.TabIndex = 4
        '
        'txtMoleWeight
        '
        Me.txtMoleWeight.Location = New System.Drawing.Point(468, 229)
        Me.txtMoleWeight.Name = "txtMoleWeight"
        Me.txtMoleWeight.ReadOnly = True
        Me.txtMoleWeight.Size = New System.Drawing.Size(100, 20)
        Me.txtMoleWeight.TabIndex = 8
        '
        'txtMolFormula
        '
        Me.txtMolFormula.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.objds_pKa, "Name.MolFormula", True))
        Me.txtMolFormula.Location = New System.Drawing.Point(468, 181)
        Me.txtMolFormula.Name = "txtMolFormula"
        Me.txtMolFormula.ReadOnly = True
        Me.txtMolFormula.Size = New System.Drawing.Size(100, 20)
        Me.txtMolFormula.TabIndex = 6
        '
        'txtName_ID
        '
        Me.txtName_ID.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.objds_pKa, "Name.Name_ID", True))
        Me.txtName_ID.Location = New System.Drawing.Point(796, 61)
        Me.txtName_ID.Name = "txtName_ID"
        Me.txtName_ID.ReadOnly = True
        Me.txtName_ID.Size = New System.Drawing.Size(64, 20)
        Me.txtName_ID.TabIndex = 79
        '
        'txtValueSuppliedBy
        '
        Me.txtValueSuppliedBy.Location = New System.Drawing.Point(20, 597)
        Me.txtValueSuppliedBy.Name = "txtValueSuppliedBy"
        Me.txtValueSuppliedBy.ReadOnly = True
        Me.txtValueSuppliedBy.Size = New System.Drawing.Size(256, 20)
        Me.txtValueSuppliedBy.TabIndex = 80
        '
        'txtCompoundAlphaName
        '
        Me.txtCompoundAlphaName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.objds_pKa, "Name.CompoundAlphaName", True))
        Me.txtCompoundAlphaName.Location = New System.Drawing.Point(12, 61)
        Me.txtCompoundAlphaName.Name = "txtCompoundAlphaName"
        Me.txtCompoundAlphaName.ReadOnly = True
        Me.txtCompoundAlphaName.Size = New System.Drawing.Size(440, 20)
        Me.txtCompoundAlphaName.TabIndex = 1
        '
        'lblRef
        '
        Me.lblRef.Location = New System.Drawing.Point(20, 533)
        Me.lblRef.Name = "lblRef"
        Me.lblRef.Size = New System.Drawing.Size(128, 16)
        Me.lblRef.TabIndex = 16
        Me.lblRef.Text = "Reference"
        '
        'cmdEdit
        '
        Me.cmdEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEdit.Location = New System.Drawing.Point(476, 59)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(74, 23)
        Me.cmdEdit.TabIndex = 23
        Me.cmdEdit.Text = "&Edit"
        '
        'cmdExit
        '
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExit.Location = New System.Drawing.Point(715, 37)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(74, 23)
        Me.cmdExit.TabIndex = 38
        Me.cmdExit.Text = "E&xit"
        '
        'lst_pKa
        '
        Me.lst_pKa.BackColor = System.Drawing.SystemColors.Control
        Me.lst_pKa.ColumnWidth = 2000
        Me.lst_pKa.DataSource = Me.objds_pKa
        Me.lst_pKa.DisplayMember = "Name.rlnName_pKa.pKa_Value"
        Me.lst_pKa.Location = New System.Drawing.Point(172, 397)
        Me.lst_pKa.Name = "lst_pKa"
        Me.lst_pKa.Size = New System.Drawing.Size(40, 108)
        Me.lst_pKa.TabIndex = 37
        '
        'lblHNumber
        '
        Me.lblHNumber.Location = New System.Drawing.Point(140, 381)
        Me.lblHNumber.Name = "lblHNumber"
        Me.lblHNumber.Size = New System.Drawing.Size(72, 16)
        Me.lblHNumber.TabIndex = 35
        Me.lblHNumber.Text = "HNo.   pKa"
        '
        'lbl_pKaValue
        '
        Me.lbl_pKaValue.Location = New System.Drawing.Point(20, 429)
        Me.lbl_pKaValue.Name = "lbl_pKaValue"
        Me.lbl_pKaValue.Size = New System.Drawing.Size(64, 16)
        Me.lbl_pKaValue.TabIndex = 12
        Me.lbl_pKaValue.Text = "pKa &Value"
        '
        'lblSolvent
        '
        Me.lblSolvent.Location = New System.Drawing.Point(20, 469)
        Me.lblSolvent.Name = "lblSolvent"
        Me.lblSolvent.Size = New System.Drawing.Size(64, 16)
        Me.lblSolvent.TabIndex = 14
        Me.lblSolvent.Text = "&Solvent"
        '
        'lstHNumber
        '
        Me.lstHNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lstHNumber.DataSource = Me.objds_pKa
        Me.lstHNumber.DisplayMember = "Name.rlnName_pKa.pKa_No"
        Me.lstHNumber.Location = New System.Drawing.Point(140, 397)
        Me.lstHNumber.Name = "lstHNumber"
        Me.lstHNumber.Size = New System.Drawing.Size(24, 108)
        Me.lstHNumber.TabIndex = 36
        '
        'cmdLoad
        '
        Me.cmdLoad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdLoad.Location = New System.Drawing.Point(715, 59)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(74, 23)
        Me.cmdLoad.TabIndex = 66
        Me.cmdLoad.Text = "&Load"
        Me.cmdLoad.Visible = False
        '
        'cmdUpdate
        '
        Me.cmdUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdUpdate.Location = New System.Drawing.Point(548, 59)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(95, 23)
        Me.cmdUpdate.TabIndex = 24
        Me.cmdUpdate.Text = "&Update"
        Me.cmdUpdate.Visible = False
        '
        'cmdCancelAll
        '
        Me.cmdCancelAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelAll.Location = New System.Drawing.Point(642, 59)
        Me.cmdCancelAll.Name = "cmdCancelAll"
        Me.cmdCancelAll.Size = New System.Drawing.Size(74, 23)
        Me.cmdCancelAll.TabIndex = 25
        Me.cmdCancelAll.Text = "Ca&ncel All"
        Me.cmdCancelAll.Visible = False
        '
        'lblCompoundAlphaName
        '
        Me.lblCompoundAlphaName.Location = New System.Drawing.Point(12, 45)
        Me.lblCompoundAlphaName.Name = "lblCompoundAlphaName"
        Me.lblCompoundAlphaName.Size = New System.Drawing.Size(72, 16)
        Me.lblCompoundAlphaName.TabIndex = 0
        Me.lblCompoundAlphaName.Text = "Alpha Name"
        '
        'lblCompoundName
        '
        Me.lblCompoundName.Location = New System.Drawing.Point(12, 309)
        Me.lblCompoundName.Name = "lblCompoundName"
        Me.lblCompoundName.Size = New System.Drawing.Size(100, 16)
        Me.lblCompoundName.TabIndex = 3
        Me.lblCompoundName.Text = "Compound Name"
        '
        'lblName_ID
        '
        Me.lblName_ID.Location = New System.Drawing.Point(796, 37)
        Me.lblName_ID.Name = "lblName_ID"
        Me.lblName_ID.Size = New System.Drawing.Size(56, 23)
        Me.lblName_ID.TabIndex = 76
        Me.lblName_ID.Text = "Name ID"
        '
        'cmdAdd
        '
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Location = New System.Drawing.Point(476, 81)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(74, 23)
        Me.cmdAdd.TabIndex = 26
        Me.cmdAdd.Text = "&Add"
        Me.cmdAdd.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDelete.Location = New System.Drawing.Point(548, 81)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(95, 23)
        Me.cmdDelete.TabIndex = 27
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.Visible = False
        '
        'lblMolFormula
        '
        Me.lblMolFormula.Location = New System.Drawing.Point(468, 165)
        Me.lblMolFormula.Name = "lblMolFormula"
        Me.lblMolFormula.Size = New System.Drawing.Size(100, 16)
        Me.lblMolFormula.TabIndex = 5
        Me.lblMolFormula.Text = "&Molecular Formula"
        '
        'grdpKa
        '
        Me.grdpKa.AllowNavigation = False
        Me.grdpKa.DataMember = "Name.rlnName_pKa"
        Me.grdpKa.DataSource = Me.objds_pKa
        Me.grdpKa.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdpKa.Location = New System.Drawing.Point(20, 629)
        Me.grdpKa.Name = "grdpKa"
        Me.grdpKa.ReadOnly = True
        Me.grdpKa.Size = New System.Drawing.Size(496, 112)
        Me.grdpKa.TabIndex = 89
        '
        'OleDbDataAdapter1
        '
        Me.OleDbDataAdapter1.DeleteCommand = Me.OleDbDeleteCommand1
        Me.OleDbDataAdapter1.InsertCommand = Me.OleDbInsertCommand1
        Me.OleDbDataAdapter1.SelectCommand = Me.OleDbSelectCommand1
        Me.OleDbDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Name", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("CompoundAlphaName", "CompoundAlphaName"), New System.Data.Common.DataColumnMapping("CompoundName", "CompoundName"), New System.Data.Common.DataColumnMapping("MoleWeight", "MoleWeight"), New System.Data.Common.DataColumnMapping("MolFormula", "MolFormula"), New System.Data.Common.DataColumnMapping("Name_ID", "Name_ID"), New System.Data.Common.DataColumnMapping("StructureAcid", "StructureAcid"), New System.Data.Common.DataColumnMapping("StructureBase", "StructureBase"), New System.Data.Common.DataColumnMapping("StructureCompound", "StructureCompound"), New System.Data.Common.DataColumnMapping("ValueSuppliedBy", "ValueSuppliedBy")})})
        Me.OleDbDataAdapter1.UpdateCommand = Me.OleDbUpdateCommand1
        '
        'OleDbDeleteCommand1
        '
        Me.OleDbDeleteCommand1.CommandText = resources.GetString("OleDbDeleteCommand1.CommandText")
        Me.OleDbDeleteCommand1.Connection = Me.OleDbConnection3
        Me.OleDbDeleteCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundAlphaName", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundAlphaName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundAlphaName1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundAlphaName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundName", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundName1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MolFormula", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MolFormula", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MolFormula1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MolFormula", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MoleWeight", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MoleWeight", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MoleWeight1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MoleWeight", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ValueSuppliedBy", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ValueSuppliedBy", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ValueSuppliedBy1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ValueSuppliedBy", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbConnection3
        '
        Me.OleDbConnection3.ConnectionString = resources.GetString("OleDbConnection3.ConnectionString")
        '
        'OleDbInsertCommand1
        '
        Me.OleDbInsertCommand1.CommandText = "INSERT INTO Name(CompoundAlphaName, CompoundName, MoleWeight, MolFormula, Name_ID" & _
            ", StructureAcid, StructureBase, StructureCompound, ValueSuppliedBy) VALUES (?, ?," & _
            " ?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand1.Connection = Me.OleDbConnection3
        Me.OleDbInsertCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("CompoundAlphaName", System.Data.OleDb.OleDbType.VarWChar, 100, "CompoundAlphaName"), New System.Data.OleDb.OleDbParameter("CompoundName", System.Data.OleDb.OleDbType.VarWChar, 100, "CompoundName"), New System.Data.OleDb.OleDbParameter("MoleWeight", System.Data.OleDb.OleDbType.[Double], 0, "MoleWeight"), New System.Data.OleDb.OleDbParameter("MolFormula", System.Data.OleDb.OleDbType.VarWChar, 30, "MolFormula"), New System.Data.OleDb.OleDbParameter("Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, "Name_ID"), New System.Data.OleDb.OleDbParameter("StructureAcid", System.Data.OleDb.OleDbType.VarBinary, 0, "StructureAcid"), New System.Data.OleDb.OleDbParameter("StructureBase", System.Data.OleDb.OleDbType.VarBinary, 0, "StructureBase"), New System.Data.OleDb.OleDbParameter("StructureCompound", System.Data.OleDb.OleDbType.VarBinary, 0, "StructureCompound"), New System.Data.OleDb.OleDbParameter("ValueSuppliedBy", System.Data.OleDb.OleDbType.SmallInt, 0, "ValueSuppliedBy")})
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT CompoundAlphaName, CompoundName, MoleWeight, MolFormula, Name_ID, Structure" & _
            "Acid, StructureBase, StructureCompound, ValueSuppliedBy FROM Name ORDER BY Compou" & _
            "ndAlphaName"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection3
        '
        'OleDbUpdateCommand1
        '
        Me.OleDbUpdateCommand1.CommandText = resources.GetString("OleDbUpdateCommand1.CommandText")
        Me.OleDbUpdateCommand1.Connection = Me.OleDbConnection3
        Me.OleDbUpdateCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("CompoundAlphaName", System.Data.OleDb.OleDbType.VarWChar, 100, "CompoundAlphaName"), New System.Data.OleDb.OleDbParameter("CompoundName", System.Data.OleDb.OleDbType.VarWChar, 100, "CompoundName"), New System.Data.OleDb.OleDbParameter("MoleWeight", System.Data.OleDb.OleDbType.[Double], 0, "MoleWeight"), New System.Data.OleDb.OleDbParameter("MolFormula", System.Data.OleDb.OleDbType.VarWChar, 30, "MolFormula"), New System.Data.OleDb.OleDbParameter("Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, "Name_ID"), New System.Data.OleDb.OleDbParameter("StructureAcid", System.Data.OleDb.OleDbType.VarBinary, 0, "StructureAcid"), New System.Data.OleDb.OleDbParameter("StructureBase", System.Data.OleDb.OleDbType.VarBinary, 0, "StructureBase"), New System.Data.OleDb.OleDbParameter("StructureCompound", System.Data.OleDb.OleDbType.VarBinary, 0, "StructureCompound"), New System.Data.OleDb.OleDbParameter("ValueSuppliedBy", System.Data.OleDb.OleDbType.SmallInt, 0, "ValueSuppliedBy"), New System.Data.OleDb.OleDbParameter("Original_Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundAlphaName", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundAlphaName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundAlphaName1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundAlphaName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundName", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundName1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MolFormula", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MolFormula", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MolFormula1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MolFormula", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MoleWeight", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MoleWeight", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MoleWeight1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MoleWeight", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ValueSuppliedBy", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ValueSuppliedBy", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ValueSuppliedBy1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ValueSuppliedBy", System.Data.DataRowVersion.Original, Nothing)})
        '
        'cmdNavFirst
        '
        Me.cmdNavFirst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNavFirst.Location = New System.Drawing.Point(476, 37)
        Me.cmdNavFirst.Name = "cmdNavFirst"
        Me.cmdNavFirst.Size = New System.Drawing.Size(40, 23)
        Me.cmdNavFirst.TabIndex = 19
        Me.cmdNavFirst.Text = "<<"
        '
        'cmdNavPrev
        '
        Me.cmdNavPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNavPrev.Location = New System.Drawing.Point(515, 37)
        Me.cmdNavPrev.Name = "cmdNavPrev"
        Me.cmdNavPrev.Size = New System.Drawing.Size(35, 23)
        Me.cmdNavPrev.TabIndex = 20
        Me.cmdNavPrev.Text = "<"
        '
        'lblNavLocation
        '
        Me.lblNavLocation.BackColor = System.Drawing.Color.White
        Me.lblNavLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNavLocation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblNavLocation.Location = New System.Drawing.Point(548, 37)
        Me.lblNavLocation.Name = "lblNavLocation"
        Me.lblNavLocation.Size = New System.Drawing.Size(95, 23)
        Me.lblNavLocation.TabIndex = 83
        Me.lblNavLocation.Text = "No Records"
        Me.lblNavLocation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNavNext
        '
        Me.cmdNavNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNavNext.Location = New System.Drawing.Point(642, 37)
        Me.cmdNavNext.Name = "cmdNavNext"
        Me.cmdNavNext.Size = New System.Drawing.Size(35, 23)
        Me.cmdNavNext.TabIndex = 21
        Me.cmdNavNext.Text = ">"
        '
        'cmdLast
        '
        Me.cmdLast.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdLast.Location = New System.Drawing.Point(676, 37)
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.Size = New System.Drawing.Size(40, 23)
        Me.cmdLast.TabIndex = 22
        Me.cmdLast.Text = ">>"
        '
        'cmdCancel
        '
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Location = New System.Drawing.Point(642, 81)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(74, 23)
        Me.cmdCancel.TabIndex = 28
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.Visible = False
        '
        'lblValueSuppliedBy
        '
        Me.lblValueSuppliedBy.Location = New System.Drawing.Point(20, 581)
        Me.lblValueSuppliedBy.Name = "lblValueSuppliedBy"
        Me.lblValueSuppliedBy.Size = New System.Drawing.Size(100, 23)
        Me.lblValueSuppliedBy.TabIndex = 77
        Me.lblValueSuppliedBy.Text = "Value Supplied By"
        '
        'lblMoleWeight
        '
        Me.lblMoleWeight.Location = New System.Drawing.Point(468, 213)
        Me.lblMoleWeight.Name = "lblMoleWeight"
        Me.lblMoleWeight.Size = New System.Drawing.Size(100, 16)
        Me.lblMoleWeight.TabIndex = 7
        Me.lblMoleWeight.Text = "M&Wt"
        '
        'lblCompoundStructure
        '
        Me.lblCompoundStructure.Location = New System.Drawing.Point(596, 149)
        Me.lblCompoundStructure.Name = "lblCompoundStructure"
        Me.lblCompoundStructure.Size = New System.Drawing.Size(128, 24)
        Me.lblCompoundStructure.TabIndex = 18
        Me.lblCompoundStructure.Text = "Compound Structure"
        '
        'cmdWriteToFile
        '
        Me.cmdWriteToFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdWriteToFile.Location = New System.Drawing.Point(460, 112)
        Me.cmdWriteToFile.Name = "cmdWriteToFile"
        Me.cmdWriteToFile.Size = New System.Drawing.Size(136, 32)
        Me.cmdWriteToFile.TabIndex = 112
        Me.cmdWriteToFile.Text = "Write Structure Bytes to File"
        Me.cmdWriteToFile.Visible = False
        '
        'cmdDelete_pKavalue
        '
        Me.cmdDelete_pKavalue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDelete_pKavalue.Location = New System.Drawing.Point(20, 397)
        Me.cmdDelete_pKavalue.Name = "cmdDelete_pKavalue"
        Me.cmdDelete_pKavalue.Size = New System.Drawing.Size(112, 24)
        Me.cmdDelete_pKavalue.TabIndex = 30
        Me.cmdDelete_pKavalue.Text = "Delete p&Ka Value"
        Me.cmdDelete_pKavalue.Visible = False
        '
        'cmdAdd_pKaValue
        '
        Me.cmdAdd_pKaValue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd_pKaValue.Location = New System.Drawing.Point(20, 365)
        Me.cmdAdd_pKaValue.Name = "cmdAdd_pKaValue"
        Me.cmdAdd_pKaValue.Size = New System.Drawing.Size(112, 24)
        Me.cmdAdd_pKaValue.TabIndex = 29
        Me.cmdAdd_pKaValue.Text = "Add &pKa Value"
        Me.cmdAdd_pKaValue.Visible = False
        '
        'chkManualMWt
        '
        Me.chkManualMWt.Enabled = False
        Me.chkManualMWt.Location = New System.Drawing.Point(476, 277)
        Me.chkManualMWt.Name = "chkManualMWt"
        Me.chkManualMWt.Size = New System.Drawing.Size(16, 16)
        Me.chkManualMWt.TabIndex = 10
        '
        'lblManualMW
        '
        Me.lblManualMW.Location = New System.Drawing.Point(468, 261)
        Me.lblManualMW.Name = "lblManualMW"
        Me.lblManualMW.Size = New System.Drawing.Size(72, 16)
        Me.lblManualMW.TabIndex = 9
        Me.lblManualMW.Text = "Manual MW"
        '
        'lblConjugateBase
        '
        Me.lblConjugateBase.Location = New System.Drawing.Point(484, 365)
        Me.lblConjugateBase.Name = "lblConjugateBase"
        Me.lblConjugateBase.Size = New System.Drawing.Size(104, 16)
        Me.lblConjugateBase.TabIndex = 20
        Me.lblConjugateBase.Text = "Conjugate Base"
        '
        'lblConjAcid
        '
        Me.lblConjAcid.Location = New System.Drawing.Point(228, 365)
        Me.lblConjAcid.Name = "lblConjAcid"
        Me.lblConjAcid.Size = New System.Drawing.Size(104, 16)
        Me.lblConjAcid.TabIndex = 19
        Me.lblConjAcid.Text = "Conjugate Acid"
        '
        'picBaseStructure
        '
        Me.picBaseStructure.Location = New System.Drawing.Point(484, 389)
        Me.picBaseStructure.Name = "picBaseStructure"
        Me.picBaseStructure.Size = New System.Drawing.Size(112, 104)
        Me.picBaseStructure.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBaseStructure.TabIndex = 105
        Me.picBaseStructure.TabStop = False
        '
        'cmdNavFirstAccelerator
        '
        Me.cmdNavFirstAccelerator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNavFirstAccelerator.Location = New System.Drawing.Point(564, 37)
        Me.cmdNavFirstAccelerator.Name = "cmdNavFirstAccelerator"
        Me.cmdNavFirstAccelerator.Size = New System.Drawing.Size(16, 16)
        Me.cmdNavFirstAccelerator.TabIndex = 116
        Me.cmdNavFirstAccelerator.Text = "&<"
        '
        'cmdNavLastAccelerator
        '
        Me.cmdNavLastAccelerator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNavLastAccelerator.Location = New System.Drawing.Point(612, 37)
        Me.cmdNavLastAccelerator.Name = "cmdNavLastAccelerator"
        Me.cmdNavLastAccelerator.Size = New System.Drawing.Size(16, 16)
        Me.cmdNavLastAccelerator.TabIndex = 119
        Me.cmdNavLastAccelerator.Text = "&>"
        '
        'daSavedNameTable
        '
        Me.daSavedNameTable.DeleteCommand = Me.OleDbDeleteCommand3
        Me.daSavedNameTable.InsertCommand = Me.OleDbInsertCommand3
        Me.daSavedNameTable.SelectCommand = Me.OleDbSelectCommand3
        Me.daSavedNameTable.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Name", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("CompoundAlphaName", "CompoundAlphaName"), New System.Data.Common.DataColumnMapping("CompoundName", "CompoundName"), New System.Data.Common.DataColumnMapping("MoleWeight", "MoleWeight"), New System.Data.Common.DataColumnMapping("MolFormula", "MolFormula"), New System.Data.Common.DataColumnMapping("Name_ID", "Name_ID"), New System.Data.Common.DataColumnMapping("StructureAcid", "StructureAcid"), New System.Data.Common.DataColumnMapping("StructureBase", "StructureBase"), New System.Data.Common.DataColumnMapping("StructureCompound", "StructureCompound"), New System.Data.Common.DataColumnMapping("ValueSuppliedBy", "ValueSuppliedBy")})})
        Me.daSavedNameTable.UpdateCommand = Me.OleDbUpdateCommand3
        '
        'OleDbDeleteCommand3
        '
        Me.OleDbDeleteCommand3.CommandText = resources.GetString("OleDbDeleteCommand3.CommandText")
        Me.OleDbDeleteCommand3.Connection = Me.OleDbConnection4
        Me.OleDbDeleteCommand3.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundAlphaName", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundAlphaName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundAlphaName1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundAlphaName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundName", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundName1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MolFormula", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MolFormula", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MolFormula1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MolFormula", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MoleWeight", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MoleWeight", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MoleWeight1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MoleWeight", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ValueSuppliedBy", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ValueSuppliedBy", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ValueSuppliedBy1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ValueSuppliedBy", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand3
        '
        Me.OleDbInsertCommand3.CommandText = "INSERT INTO Name(CompoundAlphaName, CompoundName, MoleWeight, MolFormula, Name_ID" & _
            ", StructureAcid, StructureBase, StructureCompound, ValueSuppliedBy) VALUES (?, ?," & _
            " ?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand3.Connection = Me.OleDbConnection4
        Me.OleDbInsertCommand3.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("CompoundAlphaName", System.Data.OleDb.OleDbType.VarWChar, 100, "CompoundAlphaName"), New System.Data.OleDb.OleDbParameter("CompoundName", System.Data.OleDb.OleDbType.VarWChar, 100, "CompoundName"), New System.Data.OleDb.OleDbParameter("MoleWeight", System.Data.OleDb.OleDbType.[Double], 0, "MoleWeight"), New System.Data.OleDb.OleDbParameter("MolFormula", System.Data.OleDb.OleDbType.VarWChar, 30, "MolFormula"), New System.Data.OleDb.OleDbParameter("Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, "Name_ID"), New System.Data.OleDb.OleDbParameter("StructureAcid", System.Data.OleDb.OleDbType.VarBinary, 0, "StructureAcid"), New System.Data.OleDb.OleDbParameter("StructureBase", System.Data.OleDb.OleDbType.VarBinary, 0, "StructureBase"), New System.Data.OleDb.OleDbParameter("StructureCompound", System.Data.OleDb.OleDbType.VarBinary, 0, "StructureCompound"), New System.Data.OleDb.OleDbParameter("ValueSuppliedBy", System.Data.OleDb.OleDbType.SmallInt, 0, "ValueSuppliedBy")})
        '
        'OleDbSelectCommand3
        '
        Me.OleDbSelectCommand3.CommandText = "SELECT CompoundAlphaName, CompoundName, MoleWeight, MolFormula, Name_ID, Structure" & _
            "Acid, StructureBase, StructureCompound, ValueSuppliedBy FROM Name ORDER BY Compou" & _
            "ndAlphaName"
        Me.OleDbSelectCommand3.Connection = Me.OleDbConnection4
        '
        'OleDbUpdateCommand3
        '
        Me.OleDbUpdateCommand3.CommandText = resources.GetString("OleDbUpdateCommand3.CommandText")
        Me.OleDbUpdateCommand3.Connection = Me.OleDbConnection4
        Me.OleDbUpdateCommand3.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("CompoundAlphaName", System.Data.OleDb.OleDbType.VarWChar, 100, "CompoundAlphaName"), New System.Data.OleDb.OleDbParameter("CompoundName", System.Data.OleDb.OleDbType.VarWChar, 100, "CompoundName"), New System.Data.OleDb.OleDbParameter("MoleWeight", System.Data.OleDb.OleDbType.[Double], 0, "MoleWeight"), New System.Data.OleDb.OleDbParameter("MolFormula", System.Data.OleDb.OleDbType.VarWChar, 30, "MolFormula"), New System.Data.OleDb.OleDbParameter("Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, "Name_ID"), New System.Data.OleDb.OleDbParameter("StructureAcid", System.Data.OleDb.OleDbType.VarBinary, 0, "StructureAcid"), New System.Data.OleDb.OleDbParameter("StructureBase", System.Data.OleDb.OleDbType.VarBinary, 0, "StructureBase"), New System.Data.OleDb.OleDbParameter("StructureCompound", System.Data.OleDb.OleDbType.VarBinary, 0, "StructureCompound"), New System.Data.OleDb.OleDbParameter("ValueSuppliedBy", System.Data.OleDb.OleDbType.SmallInt, 0, "ValueSuppliedBy"), New System.Data.OleDb.OleDbParameter("Original_Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundAlphaName", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundAlphaName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundAlphaName1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundAlphaName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundName", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompoundName1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompoundName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MolFormula", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MolFormula", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MolFormula1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MolFormula", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MoleWeight", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MoleWeight", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_MoleWeight1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "MoleWeight", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ValueSuppliedBy", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ValueSuppliedBy", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ValueSuppliedBy1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ValueSuppliedBy", System.Data.DataRowVersion.Original, Nothing)})
        '
        'cmdNavNextAccelerator
        '
        Me.cmdNavNextAccelerator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNavNextAccelerator.Location = New System.Drawing.Point(596, 37)
        Me.cmdNavNextAccelerator.Name = "cmdNavNextAccelerator"
        Me.cmdNavNextAccelerator.Size = New System.Drawing.Size(16, 16)
        Me.cmdNavNextAccelerator.TabIndex = 118
        Me.cmdNavNextAccelerator.Text = "&."
        Me.cmdNavNextAccelerator.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'cmdNavPreviousAccelerator
        '
        Me.cmdNavPreviousAccelerator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNavPreviousAccelerator.Location = New System.Drawing.Point(580, 37)
        Me.cmdNavPreviousAccelerator.Name = "cmdNavPreviousAccelerator"
        Me.cmdNavPreviousAccelerator.Size = New System.Drawing.Size(16, 16)
        Me.cmdNavPreviousAccelerator.TabIndex = 117
        Me.cmdNavPreviousAccelerator.Text = "&,"
        '
        'cmdReadFile
        '
        Me.cmdReadFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReadFile.Location = New System.Drawing.Point(716, 112)
        Me.cmdReadFile.Name = "cmdReadFile"
        Me.cmdReadFile.Size = New System.Drawing.Size(112, 32)
        Me.cmdReadFile.TabIndex = 114
        Me.cmdReadFile.Text = "Read File Show in Structure"
        Me.cmdReadFile.Visible = False
        '
        'OleDbDataAdapter2
        '
        Me.OleDbDataAdapter2.DeleteCommand = Me.OleDbDeleteCommand2
        Me.OleDbDataAdapter2.InsertCommand = Me.OleDbInsertCommand2
        Me.OleDbDataAdapter2.SelectCommand = Me.OleDbSelectCommand2
        Me.OleDbDataAdapter2.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "pKa", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Name_ID", "Name_ID"), New System.Data.Common.DataColumnMapping("pKa_ID", "pKa_ID"), New System.Data.Common.DataColumnMapping("pKa_No", "pKa_No"), New System.Data.Common.DataColumnMapping("pKa_Value", "pKa_Value"), New System.Data.Common.DataColumnMapping("Reference", "Reference"), New System.Data.Common.DataColumnMapping("Solvent", "Solvent")})})
        Me.OleDbDataAdapter2.UpdateCommand = Me.OleDbUpdateCommand2
        '
        'OleDbDeleteCommand2
        '
        Me.OleDbDeleteCommand2.CommandText = resources.GetString("OleDbDeleteCommand2.CommandText")
        Me.OleDbDeleteCommand2.Connection = Me.OleDbConnection3
        Me.OleDbDeleteCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_pKa_ID", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Name_ID1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Reference", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Reference", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Reference1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Reference", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Solvent", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Solvent", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Solvent1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Solvent", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_No", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_No", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_No1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_No", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_Value", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_Value", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_Value1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_Value", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand2
        '
        Me.OleDbInsertCommand2.CommandText = "INSERT INTO pKa(Name_ID, pKa_ID, pKa_No, pKa_Value, Reference, Solvent) VALUES (?, " & _
            "?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand2.Connection = Me.OleDbConnection3
        Me.OleDbInsertCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, "Name_ID"), New System.Data.OleDb.OleDbParameter("pKa_ID", System.Data.OleDb.OleDbType.[Integer], 0, "pKa_ID"), New System.Data.OleDb.OleDbParameter("pKa_No", System.Data.OleDb.OleDbType.[Integer], 0, "pKa_No"), New System.Data.OleDb.OleDbParameter("pKa_Value", System.Data.OleDb.OleDbType.VarWChar, 10, "pKa_Value"), New System.Data.OleDb.OleDbParameter("Reference", System.Data.OleDb.OleDbType.VarWChar, 100, "Reference"), New System.Data.OleDb.OleDbParameter("Solvent", System.Data.OleDb.OleDbType.VarWChar, 50, "Solvent")})
        '
        'OleDbSelectCommand2
        '
        Me.OleDbSelectCommand2.CommandText = "SELECT Name_ID, pKa_ID, pKa_No, pKa_Value, Reference, Solvent FROM pKa ORDER BY p" & _
            "Ka_No"
        Me.OleDbSelectCommand2.Connection = Me.OleDbConnection3
        '
        'OleDbUpdateCommand2
        '
        Me.OleDbUpdateCommand2.CommandText = resources.GetString("OleDbUpdateCommand2.CommandText")
        Me.OleDbUpdateCommand2.Connection = Me.OleDbConnection3
        Me.OleDbUpdateCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, "Name_ID"), New System.Data.OleDb.OleDbParameter("pKa_ID", System.Data.OleDb.OleDbType.[Integer], 0, "pKa_ID"), New System.Data.OleDb.OleDbParameter("pKa_No", System.Data.OleDb.OleDbType.[Integer], 0, "pKa_No"), New System.Data.OleDb.OleDbParameter("pKa_Value", System.Data.OleDb.OleDbType.VarWChar, 10, "pKa_Value"), New System.Data.OleDb.OleDbParameter("Reference", System.Data.OleDb.OleDbType.VarWChar, 100, "Reference"), New System.Data.OleDb.OleDbParameter("Solvent", System.Data.OleDb.OleDbType.VarWChar, 50, "Solvent"), New System.Data.OleDb.OleDbParameter("Original_pKa_ID", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Name_ID", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Name_ID1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name_ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Reference", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Reference", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Reference1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Reference", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Solvent", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Solvent", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Solvent1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Solvent", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_No", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_No", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_No1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_No", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_Value", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_Value", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_pKa_Value1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "pKa_Value", System.Data.DataRowVersion.Original, Nothing)})
        '
        'DsSaved1
        '
        Me.DsSaved1.DataSetName = "dsSaved"
        Me.DsSaved1.Locale = New System.Globalization.CultureInfo("en-US")
        Me.DsSaved1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'cmdOK
        '
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Location = New System.Drawing.Point(476, 301)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(96, 24)
        Me.cmdOK.TabIndex = 11
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.Visible = False
        '
        'cmdFilter
        '
        Me.cmdFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFilter.Location = New System.Drawing.Point(836, 285)
        Me.cmdFilter.Name = "cmdFilter"
        Me.cmdFilter.Size = New System.Drawing.Size(80, 24)
        Me.cmdFilter.TabIndex = 32
        Me.cmdFilter.Text = "F&ind"
        '
        'grdFilter
        '
        Me.grdFilter.DataMember = ""
        Me.grdFilter.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdFilter.Location = New System.Drawing.Point(524, 597)
        Me.grdFilter.Name = "grdFilter"
        Me.grdFilter.ReadOnly = True
        Me.grdFilter.Size = New System.Drawing.Size(632, 144)
        Me.grdFilter.TabIndex = 123
        Me.grdFilter.Visible = False
        '
        'cboFind
        '
        Me.cboFind.AllowDrop = True
        Me.cboFind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cboFind.Location = New System.Drawing.Point(836, 397)
        Me.cboFind.Name = "cboFind"
        Me.cboFind.Size = New System.Drawing.Size(312, 176)
        Me.cboFind.TabIndex = 34
        '
        'txtFindName
        '
        Me.txtFindName.Location = New System.Drawing.Point(924, 317)
        Me.txtFindName.Name = "txtFindName"
        Me.txtFindName.Size = New System.Drawing.Size(224, 20)
        Me.txtFindName.TabIndex = 31
        '
        'lblFindList
        '
        Me.lblFindList.Location = New System.Drawing.Point(836, 381)
        Me.lblFindList.Name = "lblFindList"
        Me.lblFindList.Size = New System.Drawing.Size(232, 16)
        Me.lblFindList.TabIndex = 33
        Me.lblFindList.Text = "Find List"
        '
        'cmdShowGrids
        '
        Me.cmdShowGrids.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdShowGrids.Location = New System.Drawing.Point(292, 597)
        Me.cmdShowGrids.Name = "cmdShowGrids"
        Me.cmdShowGrids.Size = New System.Drawing.Size(224, 23)
        Me.cmdShowGrids.TabIndex = 127
        Me.cmdShowGrids.Text = "&Show pKa and Find Data Grids"
        '
        'cmdNavAccMoveFirst
        '
        Me.cmdNavAccMoveFirst.Location = New System.Drawing.Point(852, 437)
        Me.cmdNavAccMoveFirst.Name = "cmdNavAccMoveFirst"
        Me.cmdNavAccMoveFirst.Size = New System.Drawing.Size(24, 24)
        Me.cmdNavAccMoveFirst.TabIndex = 128
        Me.cmdNavAccMoveFirst.Text = "&<"
        '
        'cmdNavAccMovePrevious
        '
        Me.cmdNavAccMovePrevious.Location = New System.Drawing.Point(876, 437)
        Me.cmdNavAccMovePrevious.Name = "cmdNavAccMovePrevious"
        Me.cmdNavAccMovePrevious.Size = New System.Drawing.Size(24, 24)
        Me.cmdNavAccMovePrevious.TabIndex = 129
        Me.cmdNavAccMovePrevious.Text = "&,"
        '
        'cmdNavAccMoveNext
        '
        Me.cmdNavAccMoveNext.Location = New System.Drawing.Point(900, 437)
        Me.cmdNavAccMoveNext.Name = "cmdNavAccMoveNext"
        Me.cmdNavAccMoveNext.Size = New System.Drawing.Size(24, 24)
        Me.cmdNavAccMoveNext.TabIndex = 130
        Me.cmdNavAccMoveNext.Text = "&."
        '
        'cmdNavAccMoveLast
        '
        Me.cmdNavAccMoveLast.Location = New System.Drawing.Point(924, 437)
        Me.cmdNavAccMoveLast.Name = "cmdNavAccMoveLast"
        Me.cmdNavAccMoveLast.Size = New System.Drawing.Size(24, 24)
        Me.cmdNavAccMoveLast.TabIndex = 131
        Me.cmdNavAccMoveLast.Text = "&>"
        '
        'txtFindMolFormula
        '
        Me.txtFindMolFormula.Location = New System.Drawing.Point(924, 349)
        Me.txtFindMolFormula.Name = "txtFindMolFormula"
        Me.txtFindMolFormula.Size = New System.Drawing.Size(224, 20)
        Me.txtFindMolFormula.TabIndex = 132
        '
        'opFindName
        '
        Me.opFindName.Location = New System.Drawing.Point(836, 317)
        Me.opFindName.Name = "opFindName"
        Me.opFindName.Size = New System.Drawing.Size(88, 24)
        Me.opFindName.TabIndex = 133
        Me.opFindName.Text = "Name"
        '
        'opFindMolFormula
        '
        Me.opFindMolFormula.Location = New System.Drawing.Point(836, 349)
        Me.opFindMolFormula.Name = "opFindMolFormula"
        Me.opFindMolFormula.Size = New System.Drawing.Size(88, 24)
        Me.opFindMolFormula.TabIndex = 134
        Me.opFindMolFormula.Text = "Mol Formula"
        '
        'cmdRestore
        '
        Me.cmdRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRestore.Location = New System.Drawing.Point(715, 81)
        Me.cmdRestore.Name = "cmdRestore"
        Me.cmdRestore.Size = New System.Drawing.Size(74, 23)
        Me.cmdRestore.TabIndex = 135
        Me.cmdRestore.Text = "&Restore"
        Me.cmdRestore.Visible = False
        '
        'picIcon
        '
        Me.picIcon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(1097, 37)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(48, 48)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picIcon.TabIndex = 136
        Me.picIcon.TabStop = False
        '
        'mnsMainMenu
        '
        Me.mnsMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnsFile, Me.mnsEdit, Me.mnsReposition, Me.mnsHelp})
        Me.mnsMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnsMainMenu.Name = "mnsMainMenu"
        Me.mnsMainMenu.Size = New System.Drawing.Size(1168, 24)
        Me.mnsMainMenu.TabIndex = 137
        Me.mnsMainMenu.Text = "MenuStrip1"
        '
        'mnsFile
        '
        Me.mnsFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnsFileSwitchToUser, Me.mnsFileShowInSystemTray, Me.mnsFileExit})
        Me.mnsFile.Name = "mnsFile"
        Me.mnsFile.Size = New System.Drawing.Size(35, 20)
        Me.mnsFile.Text = "&File"
        '
        'mnsFileSwitchToUser
        '
        Me.mnsFileSwitchToUser.Name = "mnsFileSwitchToUser"
        Me.mnsFileSwitchToUser.Size = New System.Drawing.Size(185, 22)
        Me.mnsFileSwitchToUser.Text = "Switch to User"
        '
        'mnsFileShowInSystemTray
        '
        Me.mnsFileShowInSystemTray.Name = "mnsFileShowInSystemTray"
        Me.mnsFileShowInSystemTray.Size = New System.Drawing.Size(185, 22)
        Me.mnsFileShowInSystemTray.Text = "&Show in System Tray"
        Me.mnsFileShowInSystemTray.Visible = False
        '
        'mnsFileExit
        '
        Me.mnsFileExit.Name = "mnsFileExit"
        Me.mnsFileExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnsFileExit.Size = New System.Drawing.Size(185, 22)
        Me.mnsFileExit.Text = "&Exit"
        '
        'mnsEdit
        '
        Me.mnsEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnsEditCopy, Me.mnsEditPaste, Me.mnsEditSep1, Me.mnsEditEditRecord, Me.mnsEditUpdate, Me.mnsEditAdd, Me.mnsEditDelete, Me.mnsEditCancel, Me.mnsEditCancelAll, Me.mnsEditAddpKaValue, Me.mnsEditDeletePKaValue, Me.mnsEditRestoreCurrent})
        Me.mnsEdit.Name = "mnsEdit"
        Me.mnsEdit.Size = New System.Drawing.Size(37, 20)
        Me.mnsEdit.Text = "&Edit"
        '
        'mnsEditCopy
        '
        Me.mnsEditCopy.Name = "mnsEditCopy"
        Me.mnsEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.mnsEditCopy.Size = New System.Drawing.Size(208, 22)
        Me.mnsEditCopy.Text = "&Copy"
        '
        'mnsEditPaste
        '
        Me.mnsEditPaste.Name = "mnsEditPaste"
        Me.mnsEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.mnsEditPaste.Size = New System.Drawing.Size(208, 22)
        Me.mnsEditPaste.Text = "&Paste"
        '
        'mnsEditSep1
        '
        Me.mnsEditSep1.Name = "mnsEditSep1"
        Me.mnsEditSep1.Size = New System.Drawing.Size(205, 6)
        '
        'mnsEditEditRecord
        '
        Me.mnsEditEditRecord.Name = "mnsEditEditRecord"
        Me.mnsEditEditRecord.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnsEditEditRecord.Size = New System.Drawing.Size(220, 22)
        Me.mnsEditEditRecord.Text = "&Edit Database"
        '
        'mnsEditUpdate
        '
        Me.mnsEditUpdate.Name = "mnsEditUpdate"
        Me.mnsEditUpdate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnsEditUpdate.Size = New System.Drawing.Size(208, 22)
        Me.mnsEditUpdate.Text = "&Update"
        Me.mnsEditUpdate.Visible = False
        '
        'mnsEditAdd
        '
        Me.mnsEditAdd.Name = "mnsEditAdd"
        Me.mnsEditAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnsEditAdd.Size = New System.Drawing.Size(208, 22)
        Me.mnsEditAdd.Text = "&Add"
        Me.mnsEditAdd.Visible = False
        '
        'mnsEditDelete
        '
        Me.mnsEditDelete.Name = "mnsEditDelete"
        Me.mnsEditDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnsEditDelete.Size = New System.Drawing.Size(208, 22)
        Me.mnsEditDelete.Text = "&Delete"
        Me.mnsEditDelete.Visible = False
        '
        'mnsEditCancel
        '
        Me.mnsEditCancel.Name = "mnsEditCancel"
        Me.mnsEditCancel.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnsEditCancel.Size = New System.Drawing.Size(208, 22)
        Me.mnsEditCancel.Text = "Ca&ncel"
        Me.mnsEditCancel.Visible = False
        '
        'mnsEditCancelAll
        '
        Me.mnsEditCancelAll.Name = "mnsEditCancelAll"
        Me.mnsEditCancelAll.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnsEditCancelAll.Size = New System.Drawing.Size(208, 22)
        Me.mnsEditCancelAll.Text = "Cance&l All"
        Me.mnsEditCancelAll.Visible = False
        '
        'mnsEditAddpKaValue
        '
        Me.mnsEditAddpKaValue.Name = "mnsEditAddpKaValue"
        Me.mnsEditAddpKaValue.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnsEditAddpKaValue.Size = New System.Drawing.Size(208, 22)
        Me.mnsEditAddpKaValue.Text = "Add &pKa Value"
        Me.mnsEditAddpKaValue.Visible = False
        '
        'mnsEditDeletePKaValue
        '
        Me.mnsEditDeletePKaValue.Name = "mnsEditDeletePKaValue"
        Me.mnsEditDeletePKaValue.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.mnsEditDeletePKaValue.Size = New System.Drawing.Size(208, 22)
        Me.mnsEditDeletePKaValue.Text = "Delete p&Ka Value"
        Me.mnsEditDeletePKaValue.Visible = False
        '
        'mnsEditRestoreCurrent
        '
        Me.mnsEditRestoreCurrent.Name = "mnsEditRestoreCurrent"
        Me.mnsEditRestoreCurrent.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnsEditRestoreCurrent.Size = New System.Drawing.Size(208, 22)
        Me.mnsEditRestoreCurrent.Text = "&Restore Current"
        Me.mnsEditRestoreCurrent.Visible = False
        '
        'mnsReposition
        '
        Me.mnsReposition.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnsRepositionMoveFirst, Me.mnsRepositionMovePrevious, Me.mnsRepositionMoveNext, Me.mnsRepositionMoveLast})
        Me.mnsReposition.Name = "mnsReposition"
        Me.mnsReposition.Size = New System.Drawing.Size(69, 20)
        Me.mnsReposition.Text = "&Reposition"
        '
        'mnsRepositionMoveFirst
        '
        Me.mnsRepositionMoveFirst.Name = "mnsRepositionMoveFirst"
        Me.mnsRepositionMoveFirst.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnsRepositionMoveFirst.Size = New System.Drawing.Size(223, 22)
        Me.mnsRepositionMoveFirst.Text = "Move &First"
        '
        'mnsRepositionMovePrevious
        '
        Me.mnsRepositionMovePrevious.Name = "mnsRepositionMovePrevious"
        Me.mnsRepositionMovePrevious.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnsRepositionMovePrevious.Size = New System.Drawing.Size(223, 22)
        Me.mnsRepositionMovePrevious.Text = "Move &Previous"
        '
        'mnsRepositionMoveNext
        '
        Me.mnsRepositionMoveNext.Name = "mnsRepositionMoveNext"
        Me.mnsRepositionMoveNext.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnsRepositionMoveNext.Size = New System.Drawing.Size(223, 22)
        Me.mnsRepositionMoveNext.Text = "Move &Next"
        '
        'mnsRepositionMoveLast
        '
        Me.mnsRepositionMoveLast.Name = "mnsRepositionMoveLast"
        Me.mnsRepositionMoveLast.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnsRepositionMoveLast.Size = New System.Drawing.Size(223, 22)
        Me.mnsRepositionMoveLast.Text = "Move &Last"
        '
        'mnsHelp
        '
        Me.mnsHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnsHelpPKaViewHelpIndex, Me.mnsHelpAboutPKaView})
        Me.mnsHelp.Name = "mnsHelp"
        Me.mnsHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnsHelp.Text = "&Help"
        '
        'mnsHelpPKaViewHelpIndex
        '
        Me.mnsHelpPKaViewHelpIndex.Name = "mnsHelpPKaViewHelpIndex"
        Me.mnsHelpPKaViewHelpIndex.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnsHelpPKaViewHelpIndex.Size = New System.Drawing.Size(199, 22)
        Me.mnsHelpPKaViewHelpIndex.Text = "&pKaView Help Index"
        '
        'mnsHelpAboutPKaView
        '
        Me.mnsHelpAboutPKaView.Name = "mnsHelpAboutPKaView"
        Me.mnsHelpAboutPKaView.Size = New System.Drawing.Size(199, 22)
        Me.mnsHelpAboutPKaView.Text = "&About pKaView"
        '
        'DataControl
        '
        Me.AcceptButton = Me.cmdFilter
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1168, 766)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.cmdRestore)
        Me.Controls.Add(Me.opFindMolFormula)
        Me.Controls.Add(Me.opFindName)
        Me.Controls.Add(Me.txtFindMolFormula)
        Me.Controls.Add(Me.txtFindName)
        Me.Controls.Add(Me.cboFind)
        Me.Controls.Add(Me.txtName_ID)
        Me.Controls.Add(Me.txtValueSuppliedBy)
        Me.Controls.Add(Me.txtCompoundAlphaName)
        Me.Controls.Add(Me.txtRef)
        Me.Controls.Add(Me.txtSolvent)
        Me.Controls.Add(Me.txt_pKaValue)
        Me.Controls.Add(Me.cboName)
        Me.Controls.Add(Me.txtCompoundName)
        Me.Controls.Add(Me.txtMoleWeight)
        Me.Controls.Add(Me.txtMolFormula)
        Me.Controls.Add(Me.cmdShowGrids)
        Me.Controls.Add(Me.lblFindList)
        Me.Controls.Add(Me.grdFilter)
        Me.Controls.Add(Me.cmdFilter)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblRef)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.lst_pKa)
        Me.Controls.Add(Me.lblHNumber)
        Me.Controls.Add(Me.lbl_pKaValue)
        Me.Controls.Add(Me.lblSolvent)
        Me.Controls.Add(Me.lstHNumber)
        Me.Controls.Add(Me.cmdLoad)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.cmdCancelAll)
        Me.Controls.Add(Me.lblCompoundAlphaName)
        Me.Controls.Add(Me.lblCompoundName)
        Me.Controls.Add(Me.lblName_ID)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.lblMolFormula)
        Me.Controls.Add(Me.grdpKa)
        Me.Controls.Add(Me.cmdNavFirst)
        Me.Controls.Add(Me.cmdNavPrev)
        Me.Controls.Add(Me.lblNavLocation)
        Me.Controls.Add(Me.cmdNavNext)
        Me.Controls.Add(Me.cmdLast)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblValueSuppliedBy)
        Me.Controls.Add(Me.lblMoleWeight)
        Me.Controls.Add(Me.lblCompoundStructure)
        Me.Controls.Add(Me.cmdWriteToFile)
        Me.Controls.Add(Me.cmdDelete_pKavalue)
        Me.Controls.Add(Me.cmdAdd_pKaValue)
        Me.Controls.Add(Me.chkManualMWt)
        Me.Controls.Add(Me.lblManualMW)
        Me.Controls.Add(Me.lblConjugateBase)
        Me.Controls.Add(Me.lblConjAcid)
        Me.Controls.Add(Me.picBaseStructure)
        Me.Controls.Add(Me.cmdNavFirstAccelerator)
        Me.Controls.Add(Me.cmdNavLastAccelerator)
        Me.Controls.Add(Me.cmdNavNextAccelerator)
        Me.Controls.Add(Me.cmdNavPreviousAccelerator)
        Me.Controls.Add(Me.cmdReadFile)
        Me.Controls.Add(Me.picAcidStructure)
        Me.Controls.Add(Me.cmdCompoundStructure)
        Me.Controls.Add(Me.picStructure)
        Me.Controls.Add(Me.cmdNavAccMoveLast)
        Me.Controls.Add(Me.cmdNavAccMoveNext)
        Me.Controls.Add(Me.cmdNavAccMovePrevious)
        Me.Controls.Add(Me.cmdNavAccMoveFirst)
        Me.Controls.Add(Me.mnsMainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnsMainMenu
        Me.MaximumSize = New System.Drawing.Size(1176, 800)
        Me.Name = "DataControl"
        Me.Text = "Data Control"
        CType(Me.objds_pKa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAcidStructure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStructure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdpKa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBaseStructure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsSaved1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnsMainMenu.ResumeLayout(False)
        Me.mnsMainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
