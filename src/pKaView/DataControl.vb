' Declares the fields of a Windows Forms window for viewing and editing records, as one part of a
' partial class so that layout, event handlers and data logic can live in other parts of the same
' class. The data side is four OLE DB data adapters, four numbered sets of select, insert, update
' and delete commands, two connections and two typed datasets, ds_pKa and dsSaved. The view side
' is text boxes, lists, grids, picture boxes, file dialogs, menu items and buttons. Public Boolean
' flags record which edit, add, delete, update or cancel action is under way, and any other code
' can read or set them directly. No field has an initializer, so each starts at its type's
' default: False for the flags, 0 for the Short, and Nothing for every object and array.
Partial Public Class DataControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A Short like the three constants below; with no initializer it starts at 0, the same value
    ''' as intByApp.
    ''' </summary>
    Public intSuppliedValueInteger As Short
    ''' <summary>
    ''' An array declared with no size, so it is Nothing until assigned; indexing it or reading its
    ''' Length before then throws a NullReferenceException.
    ''' </summary>
    Public strSuppliedValueString() As String

    ' values to determine how much data is used in one of these classes.
    Public Const intByApp As Short = 0
    Public Const intByUser As Short = 1
    Public Const intByEdit As Short = 2

    ''' <summary>
    ''' Both update flags start False and are separate fields; any link between them is kept only by
    ''' the code that sets them.
    ''' </summary>
    Public blBtnUpdateClicked As Boolean
    Public blUpdateCanceled As Boolean

    ' Boolean values set if edit, add or delete button is pressed.
    Public EditMode As Boolean
    Public blAddNewClicked As Boolean

    ''' <summary>
    ''' Like EditMode and AddMode, this is an independent Boolean; the declarations do not stop more
    ''' than one mode flag being True at once, so any exclusivity must come from the code that sets
    ''' them.
    ''' </summary>
    Public DeleteMode As Boolean
    Public AddMode As Boolean

    ''' <summary>
    ''' Private and Nothing until assigned, so only members of this class, in any of its partial
    ''' parts, can change it.
    ''' </summary>
    Private DeveloperString As String
    ''' <summary>
    ''' Both caption strings begin with three spaces, so appending either to other text leaves a gap
    ''' before the asterisks.
    ''' </summary>
    Public Const DeveloperStringDeveloper As String = "   ***Developer Version*** Running as Developer"
    Public Const DeveloperStringUser As String = "   ***Developer Version*** Running as User"
    ''' <summary>
    ''' One text names the switch to the user version and the other the switch to the developer
    ''' version, so a single control can show whichever one applies.
    ''' </summary>
    Public Const SwitchRunTimeVersionToUser As String = "Switch to User Runtime Version"
    Public Const SwitchRunTimeVersionToDeveloper As String = "Switch to Developer Runtime Version"
    ''' <summary>
    ''' A Const False, so any If on it is decided when the program is compiled; changing the mode
    ''' means editing this value and rebuilding.
    ''' </summary>
    Public Const DeveloperRuntimeVersion As Boolean = False

    ' Flage to make the data entring fields editable or not
    Public StructureEditable As Boolean 'Flag to show whether field is editable or not.
    ''' <summary>
    ''' Of the same typed dataset class as objds_pKa but a separate field; it stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Public dsFilter As ds_pKa 'dataset to store the filter results.

    Public blDataChanged As Boolean 'Used to determine type of close down.

    Public blRestoringCurrentRecord As Boolean ' set so that program doesn't trigger postion changed event.

    ''' <summary>
    ''' WithEvents lets Handles clauses anywhere in the class bind to these controls, and assigning
    ''' a new object to such a field moves those handlers onto the new object.
    ''' </summary>
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents mnsMainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnsFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsReposition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsFileSwitchToUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsFileShowInSystemTray As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsEditSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnsEditEditRecord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsEditUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsEditAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsEditDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsEditCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsEditCancelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsEditAddpKaValue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsEditDeletePKaValue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsEditRestoreCurrent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsRepositionMoveFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsRepositionMovePrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsRepositionMoveNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsRepositionMoveLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsHelpPKaViewHelpIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnsHelpAboutPKaView As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Declared without WithEvents, so Handles clauses cannot bind to its events and handlers would
    ''' need AddHandler; it is Public and Nothing until assigned.
    ''' </summary>
    Public MolControl As MolWtCtrl.MolWtCtrl

    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtRef As System.Windows.Forms.TextBox
    Friend WithEvents txtSolvent As System.Windows.Forms.TextBox
    ''' <summary>
    ''' daSaved_pKaTable, OleDbDataAdapter1, daSavedNameTable and OleDbDataAdapter2 are the four
    ''' adapters; Fill runs an adapter's select command, while Update sends each changed row through
    ''' that adapter's insert, update or delete command.
    ''' </summary>
    Friend WithEvents daSaved_pKaTable As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents picAcidStructure As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCompoundStructure As System.Windows.Forms.Button
    Friend WithEvents picStructure As System.Windows.Forms.PictureBox
    Friend WithEvents txt_pKaValue As System.Windows.Forms.TextBox
    Friend WithEvents cboName As System.Windows.Forms.ComboBox
    Friend WithEvents txtCompoundName As System.Windows.Forms.TextBox
    Friend WithEvents txtMoleWeight As System.Windows.Forms.TextBox
    Friend WithEvents txtMolFormula As System.Windows.Forms.TextBox
    Friend WithEvents txtName_ID As System.Windows.Forms.TextBox
    Friend WithEvents txtValueSuppliedBy As System.Windows.Forms.TextBox
    Friend WithEvents txtCompoundAlphaName As System.Windows.Forms.TextBox
    Friend WithEvents lblRef As System.Windows.Forms.Label
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lst_pKa As System.Windows.Forms.ListBox
    Friend WithEvents lblHNumber As System.Windows.Forms.Label
    Friend WithEvents lbl_pKaValue As System.Windows.Forms.Label
    Friend WithEvents lblSolvent As System.Windows.Forms.Label
    Friend WithEvents lstHNumber As System.Windows.Forms.ListBox
    Friend WithEvents cmdLoad As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents cmdCancelAll As System.Windows.Forms.Button
    Friend WithEvents lblCompoundAlphaName As System.Windows.Forms.Label
    Friend WithEvents lblCompoundName As System.Windows.Forms.Label
    Friend WithEvents lblName_ID As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents lblMolFormula As System.Windows.Forms.Label
    Friend WithEvents grdpKa As System.Windows.Forms.DataGrid
    Friend WithEvents OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents cmdNavFirst As System.Windows.Forms.Button
    Friend WithEvents cmdNavPrev As System.Windows.Forms.Button
    Friend WithEvents lblNavLocation As System.Windows.Forms.Label
    Friend WithEvents cmdNavNext As System.Windows.Forms.Button
    Friend WithEvents cmdLast As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblValueSuppliedBy As System.Windows.Forms.Label
    Friend WithEvents lblMoleWeight As System.Windows.Forms.Label
    Friend WithEvents lblCompoundStructure As System.Windows.Forms.Label
    Friend WithEvents cmdWriteToFile As System.Windows.Forms.Button
    Friend WithEvents cmdDelete_pKavalue As System.Windows.Forms.Button
    ''' <summary>
    ''' ShowDialog on this dialog or on ofdOpenFile returns DialogResult.OK only when the user
    ''' confirms a file name.
    ''' </summary>
    Friend WithEvents sfdSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdAdd_pKaValue As System.Windows.Forms.Button
    Friend WithEvents chkManualMWt As System.Windows.Forms.CheckBox
    Friend WithEvents lblManualMW As System.Windows.Forms.Label
    Friend WithEvents lblConjugateBase As System.Windows.Forms.Label
    Friend WithEvents lblConjAcid As System.Windows.Forms.Label
    Friend WithEvents picBaseStructure As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Besides cmdNavFirst through cmdLast, two more sets of four navigation buttons are declared
    ''' here, plus four Reposition menu items, each set naming first, previous, next and last moves.
    ''' </summary>
    Friend WithEvents cmdNavFirstAccelerator As System.Windows.Forms.Button
    Friend WithEvents cmdNavLastAccelerator As System.Windows.Forms.Button
    Friend WithEvents daSavedNameTable As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents cmdNavNextAccelerator As System.Windows.Forms.Button
    Friend WithEvents cmdNavPreviousAccelerator As System.Windows.Forms.Button
    Friend WithEvents ofdOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdReadFile As System.Windows.Forms.Button
    Friend WithEvents OleDbDataAdapter2 As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Two connections, numbered 3 and 4, are declared for the four command sets.
    ''' </summary>
    Friend WithEvents OleDbConnection3 As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' The main typed dataset field; DsSaved1 below belongs to a different typed dataset class,
    ''' dsSaved.
    ''' </summary>
    Friend WithEvents objds_pKa As pKaView.ds_pKa
    Friend WithEvents OleDbConnection4 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbSelectCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents DsSaved1 As pKaView.dsSaved
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdFilter As System.Windows.Forms.Button
    Friend WithEvents grdFilter As System.Windows.Forms.DataGrid
    Friend WithEvents cboFind As System.Windows.Forms.ComboBox
    Friend WithEvents lblFindList As System.Windows.Forms.Label
    Friend WithEvents cmdShowGrids As System.Windows.Forms.Button
    Friend WithEvents cmdNavAccMoveFirst As System.Windows.Forms.Button
    Friend WithEvents cmdNavAccMovePrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNavAccMoveNext As System.Windows.Forms.Button
    Friend WithEvents cmdNavAccMoveLast As System.Windows.Forms.Button
    Friend WithEvents txtFindMolFormula As System.Windows.Forms.TextBox
    ''' <summary>
    ''' RadioButtons clear each other automatically only when they share a parent container, so
    ''' these two options are exclusive only if they are placed in the same one.
    ''' </summary>
    Friend WithEvents opFindMolFormula As System.Windows.Forms.RadioButton
    Friend WithEvents txtFindName As System.Windows.Forms.TextBox
    Friend WithEvents opFindName As System.Windows.Forms.RadioButton
    Friend WithEvents cmdRestore As System.Windows.Forms.Button

    ''' <summary>
    ''' A plain Public Boolean that starts False; setting it raises no event, so code that depends
    ''' on it has to read it.
    ''' </summary>
    Public MainFormLoading As Boolean
    ''' <summary>
    ''' Not WithEvents, so Handles clauses cannot bind to any of its events; it is Nothing until
    ''' assigned.
    ''' </summary>
    Public SplashScreenClass As SplashScreen.SplashScreenClass
End Class
