' Sets up the main form's controls when it is built and declares the state that each screen of the
' form works from. The constructor turns off automatic grid columns so only designer columns
' appear. It also locks fields that are display-only, hides the quick-entry and account grids, and
' fills in default search filters. Each screen (models, quick entry, accounts, import, benefit
' mappings, budget actions) keeps its own mode, data holder and status text, with each mode
' starting as Inspect. The form also handles a termination request from the base library: it warns
' the user, marks the close as forced, then closes.
Imports QSSNETBase.UTL
Imports QSSNETControls
Imports QSSNetDatabases
Imports QSSNetDatabases.QSSV3
Imports QSSNetDatabases.GLDSYS
Imports QSSSystem.QSSNetBase
Imports QSSSystem.Databases.QSSV3.Procedures
Imports QSSSystem.Databases.GLDSYS.Procedures
Imports QSSSystem.Shared
Imports QSSSystem.Databases.GLDSYS

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

    ''' <summary>
    ''' InitializeComponent must run first because every later line reads or sets controls it
    ''' creates; any of them touched before it would still be Nothing and throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Application.EnableVisualStyles()
        ' With AutoGenerateColumns off, binding a data source adds no columns for its properties,
        ' so each grid shows only its designer-defined columns, which the named Columns lookups
        ' further down depend on.
        qgAcct.AutoGenerateColumns = False
        qgBenefitAcctclassToColumn.AutoGenerateColumns = False
        qgBenefitAmountToRow.AutoGenerateColumns = False
        qgBenefitObjectToRow.AutoGenerateColumns = False
        qgBudgetAction.AutoGenerateColumns = False
        qgImport.AutoGenerateColumns = False
        qgModels.AutoGenerateColumns = False
        qgQuick.AutoGenerateColumns = False
        ' These fields are shown to the user but made read-only, so they can only change when code
        ' sets them.
        qtbAcctDesc.Editable = False
        qtbAcctStateCode.Editable = False
        qtbAcctPseudo.Editable = False
        qcbAcctStatus.Editable = False
        qgModels.Editable = False
        ' The quick-entry and account grids start hidden as well as locked, so nothing in them can
        ' be seen or edited until other code shows them.
        qgQuick.Visible = False
        qgQuick.Editable = False
        qgAcct.Visible = False
        qgAcct.Editable = False
        qtbActionNumber.Editable = False
        ' The action number cannot be typed and starts as the literal text **AUTO**, while the
        ' action date starts at the current date and time.
        qtbActionNumber.Text = "**AUTO**"
        qdtpActionDate.Value = Now
        qtbAffectofChange.Editable = False
        qtbTotalAmount.Editable = False
        qtbTotalFTE.Editable = False
        qtbTotalUC.Editable = False
        qtbWorking.Editable = False
        ' Selecting index 0 and also setting SelectedText and Text to Allowed makes the box read
        ' Allowed even if item 0 were worded differently.
        qcbDuplicate.SelectedIndex = 0
        qcbDuplicate.SelectedText = "Allowed"
        qcbDuplicate.Text = "Allowed"
        ' Each grid gets the same fixed 70-pixel row header that the user cannot drag wider or
        ' narrower.
        qgBudgetActionSearchResults.RowHeadersWidth = 70
        qgBudgetActionSearchResults.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        qgBudgetAction.RowHeadersWidth = 70
        qgBudgetAction.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        qgAcct.RowHeadersWidth = 70
        qgAcct.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        qgQuick.RowHeadersWidth = 70
        qgQuick.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        qgBenefitAmountToRow.RowHeadersWidth = 70
        qgBenefitAmountToRow.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        qgBenefitAcctclassToColumn.RowHeadersWidth = 70
        qgBenefitAcctclassToColumn.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        qgBenefitObjectToRow.RowHeadersWidth = 70
        qgBenefitObjectToRow.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        qgImport.RowHeadersWidth = 70
        qgImport.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        ' Columns are found by their designer name; a name that does not exist returns Nothing and
        ' this line would throw a NullReferenceException during construction.
        qgModels.Columns("Status").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        qgModels.Columns("AuditDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        qgQuick.Columns("QEAmount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        qgQuick.Columns("QEAmountNew").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        qgQuick.Columns("QEFTE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        qgQuick.Columns("QEFTENew").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        qgQuick.Columns("QEDesc").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        qgQuick.Columns("QEDesc2").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        qgAcct.Columns("gACAmount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        qgAcct.Columns("gACAmountNew").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        qgAcct.Columns("gACFTE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        qgAcct.Columns("gACFTENew").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        qgAcct.Columns("gACDesc").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        qgAcct.Columns("gACDesc2").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        qgAcct.Columns("gACAuditDateandTime").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The budget action search starts with no date limits and with the full six-digit number
        ' range, 000000 to 999999, as text.
        qdtpBADateFrom.ClearDate()
        qdtpBADateTo.ClearDate()
        qtbBANumberFrom.Text = "000000"
        qtbBANumberTo.Text = "999999"
    End Sub

    ''' <summary>
    ''' Shows a stop message with the reason on its own line, then sets the forced-termination flag
    ''' before Close, so code that runs while the form closes already sees it set.
    ''' </summary>
    Public Sub TerminateApplication(sender As Object, reason As String) Implements ITerminator.TerminateApplication
        ' Both {0} and {1} are line breaks; {2} is the reason passed in by the caller.
        Dim sAppMsg As String = String.Format("QSSNETBase is about to terminate this application. {0} The reported cause is:{1}{2}", vbCrLf, vbCrLf, reason)
        MessageBox.Show(sAppMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        _IsForcedTermination = True
        Me.Close()
        Return
    End Sub


#Region "Module-Level Data And Properties"

#Region "Module-Level Data"
#Region "Constants"
    Private LastAcct As String = ""
#End Region
#Region "Variables"
    Private _InitialDIYearSetup As Boolean = True
    ''' <summary>
    ''' -1 means no model cell is current yet, since grid row and column indexes start at 0.
    ''' </summary>
    Private _CurrentModelRow As Integer = -1
    Private _CurrentModelCol As Integer = -1
    Private _UserSaved As Boolean
    ''' <summary>
    ''' Starts False, so processing that checks this flag stays off until other code sets it.
    ''' </summary>
    Private _ReadyToProcessData As Boolean = False
    Private _Force_CheckedChange As Boolean
    Private _Force_TextChange As Boolean = False
    Private _FiscalStart As Date
    Private _FiscalEnd As Date
    Private _FieldNames As New FieldNames
#End Region
#End Region

#Region "Module-Level Properties"
    Public Property FieldNames() As FieldNames
        Get
            Return _FieldNames
        End Get
        Set(ByVal value As FieldNames)
            _FieldNames = value
        End Set
    End Property
#End Region

#End Region

#Region "MAIN FORM STANDARD STUFF"

#Region "GLOBAL DATABASE INFO"
    ''' <summary>
    ''' Declared WithEvents so that methods with a Handles clause on _CurrentDistrict receive its
    ''' events; it is created with Nothing as its constructor argument.
    ''' </summary>
    Private WithEvents _CurrentDistrict As New TELTANORSystem.Databases.GLDSYS.DISTRICT(Nothing)
#End Region

#Region "MODELS INFO"
    Private _ModelMaintData As New InfoModels
    Private _ModelMaintMode As Program_Modes = Program_Modes.Inspect
    Private _ModelModelValid As Boolean = False
    Private _ModelStatusText As String = ""
#End Region

#Region "QUICK ENTRY INFO"
    Private _QuickMode As Program_Modes = Program_Modes.Inspect
    Private _QuickData As New InfoQuick
    ''' <summary>
    ''' Quick entry, accounts, import and budget action each get their own new InfoModels object,
    ''' separate from _ModelMaintData, so loading a model into one screen's holder leaves the others
    ''' unchanged.
    ''' </summary>
    Private _QuickModelData As New InfoModels
    Private _QuickModelValid As Boolean = False
    Private _QuickStatusText As String = ""
#End Region

#Region "Account Entry INFO"
    Private _AcctMode As Program_Modes = Program_Modes.Inspect
    Private _AcctData As New InfoAccounts
    Private _AcctModelData As New InfoModels
    Private _AcctModelValid As Boolean = False
    Private _AcctStatusText As String = ""
#End Region

#Region "IMPORT MODULE STUFF"
    Private _ImportMode As Program_Modes = Program_Modes.Inspect
    Private _ImportData As New InfoImport
    Private _ImportModelData As New InfoModels
    Private _ImportModelValid As Boolean = False
    Private _ImportStatusText As String = ""
#End Region

#Region "Benefit Amount to Row info"

    ''' <summary>
    ''' The three benefit mapping screens keep a Ready flag instead of a model holder and validity
    ''' flag; each flag starts False.
    ''' </summary>
    Private _BenefitAmountToRowMode As Program_Modes = Program_Modes.Inspect
    Private _BenefitAmountToRowData As New InfoBenefitAmountToRow
    Private _BenefitAmountToRowStatusText As String = ""
    Private _BenefitAmountToRowReady As Boolean = False


#End Region

#Region "Benefit Object to Row info"

    Private _BenefitObjectToRowMode As Program_Modes = Program_Modes.Inspect
    Private _BenefitObjectToRowData As New InfoBenefitObjectToRow
    Private _BenefitObjectToRowStatusText As String = ""
    Private _BenefitObjectToRowReady As Boolean = False

#End Region

#Region "Benefit Acctclass to Column Maint info"

    Private _BenefitAcctclassToColumnMode As Program_Modes = Program_Modes.Inspect
    Private _BenefitAcctclassToColumnData As New InfoBenefitAcctclassToColumn
    Private _BenefitAcctclassToColumnStatusText As String = ""
    Private _BenefitAcctclassToColumnReady As Boolean = False

#End Region

#Region "BUDGET ACTION INFO"
    Private _BudgetActionMode As Program_Modes = Program_Modes.Inspect
    Private _BudgetActionData As New InfoBudgetAction
    ''' <summary>
    ''' Two separate InfoBudgetAction objects are created, so filling one does not alter the other.
    ''' </summary>
    Private _BudgetActionDataOne As New InfoBudgetAction
    Private _BudgetActionModelData As New InfoModels
    Private _BudgetActionModelValid As Boolean = False
    Private _BudgetActionStatusText As String = ""
    ''' <summary>
    ''' Budget actions hold their own InfoAccounts object, apart from _AcctData used by account
    ''' entry.
    ''' </summary>
    Private _BudgetActionAcctData As New InfoAccounts
#End Region

#Region "Customized Sort info"

    ''' <summary>
    ''' Sorting starts in normal, ascending order and is marked as not yet changed.
    ''' </summary>
    Private _CustomSortNormal As Boolean = True
    Private _CustomSortAscending As Boolean = True
    Private _CustomSortChanged As Boolean = False

#End Region

#End Region

End Class
