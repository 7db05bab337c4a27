Imports TELTANORSystem.TELTANORNetBase.TELTANORGeneralConstants
Imports TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.DataProcessing.Statistics
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.DataProcessing
Imports TELTANORSystem.Shared
Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Reporting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements ITerminator                                             'Indicate that this class uses the ITerminator interface.

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods elsewhere in this partial class handle this control's events with
    ''' Handles clauses, and those handlers follow the field if a new instance is assigned to it;
    ''' Friend limits access to the assembly. Checking this radio button clears any other
    ''' auto-checking radio button in the same container.
    ''' </summary>
    Friend WithEvents rbFilterActuals As System.Windows.Forms.RadioButton
    Friend WithEvents qlType As TELTANORSystem.GUI.Controls.TELTANORLabel
    ''' <summary>
    ''' The model, year and district selectors are declared together, but any dependency between
    ''' their selections is set up outside these declarations.
    ''' </summary>
    Friend WithEvents qcbModel As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbYear As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbDistrict As TELTANORSystem.GUI.Controls.TELTANORComboBox
    ''' <summary>
    ''' The numbered TeltanorLabel and TeltanorTextBox fields from here on carry no meaning in their
    ''' names, so find each one's role through the form layout before you change it.
    ''' </summary>
    Friend WithEvents TeltanorLabel15 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbWorking As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel29 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbAffectofChange As TELTANORSystem.GUI.Controls.TELTANORTextBox
    ''' <summary>
    ''' A ToolStripMenuItem raises its Click event itself, so a handler can bind to this field
    ''' directly through WithEvents.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This tab page and the import group box below it are containers, and their child controls are
    ''' moved along with them.
    ''' </summary>
    Friend WithEvents tabpImport As System.Windows.Forms.TabPage
    Friend WithEvents gbImportOptions As System.Windows.Forms.GroupBox
    Friend WithEvents TeltanorLabel30 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorTextBox1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel31 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorTextBox2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel32 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorTextBox3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel34 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorTextBox4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel35 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorTextBox5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    ''' <summary>
    ''' Each of the DataGridView column objects that follow can belong to only one grid at a time,
    ''' and adding one that is already in another DataGridView throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents TeltanorGridNET1 As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A check box cell keeps its new value in edit state until the edit is committed, so code
    ''' reading the value right after a click can see the old state unless it commits first.
    ''' </summary>
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A button column has no click event of its own, and clicks reach code through the owning
    ''' grid's CellContentClick event, filtered by column index.
    ''' </summary>
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A combo box cell's value has to be one of its column's items, and any other value raises the
    ''' grid's DataError event.
    ''' </summary>
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TeltanorLabel46 As TELTANORSystem.GUI.Controls.TELTANORLabel
    ''' <summary>
    ''' The imported account count, the count in qtbImpUC, the FTE total and the amount total are
    ''' kept in separate text boxes, so each one has to be refreshed on its own whenever the import
    ''' grid changes.
    ''' </summary>
    Friend WithEvents qtbImpTotalAccounts As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel48 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbImpUC As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel49 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbImpTotalFTE As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel50 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbImpTotalAmount As TELTANORSystem.GUI.Controls.TELTANORTextBox
    ''' <summary>
    ''' qgImport is a TELTANORGridNET, and the import columns gImp* declared further down may be
    ''' hosted in it.
    ''' </summary>
    Friend WithEvents qgImport As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents TeltanorLabel45 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbImpDetailDesc As TELTANORSystem.GUI.Controls.TELTANORTextBox
    ''' <summary>
    ''' The replaced and added radio buttons are alternatives only when they share a parent
    ''' container.
    ''' </summary>
    Friend WithEvents rbImpAmountsReplaced As System.Windows.Forms.RadioButton
    Friend WithEvents rbImpAmountsAdded As System.Windows.Forms.RadioButton
    Friend WithEvents TeltanorLabel52 As TELTANORSystem.GUI.Controls.TELTANORLabel
    ''' <summary>
    ''' A BindingSource sits between a data source and its bound controls and keeps one current
    ''' position for all of them, so moving its position or changing its source affects every
    ''' control bound to it.
    ''' </summary>
    Friend WithEvents _ImportBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' gImpAllow and gImpStatusDesc are declared separately from the gImp columns near the end of
    ''' this list, but they are still fields of the same form.
    ''' </summary>
    Friend WithEvents gImpAllow As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' gACUCButton is a button column, so its clicks arrive through the owning grid's cell events
    ''' and not as an event on this field.
    ''' </summary>
    Friend WithEvents gACUCButton As System.Windows.Forms.DataGridViewButtonColumn
    ''' <summary>
    ''' The amount original, FTE, FTE new and FTE original columns are separate fields, so a change
    ''' to one value does not update the others unless code copies it.
    ''' </summary>
    Friend WithEvents gACAmountOriginal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gACFTE As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' gACFTEMode is a check box column, so it holds a Boolean per row and commits on edit end like
    ''' the other check box columns.
    ''' </summary>
    Friend WithEvents gACFTEMode As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gACFTENew As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gACFTEOriginal As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' gACStatus is a combo box column, and gACStatus2 below is a plain text column, so only
    ''' gACStatus restricts cell values to an item list.
    ''' </summary>
    Friend WithEvents gACStatus As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents gACDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gACDesc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gACAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The audit date and time appear both as one combined column and as separate date and time
    ''' columns, and nothing here keeps the two forms in step.
    ''' </summary>
    Friend WithEvents gACAuditDateandTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gACSourceID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gACLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gACAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gACAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gACStatus2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gACOdometer As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These columns use plain names without a grid prefix, so the field Status is a different
    ''' object from gACStatus even though both are combo box columns.
    ''' </summary>
    Friend WithEvents Model As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents AuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Revenue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Expense As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTEModel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UpdateCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountCount As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Every gBASearch column is a text column, so search numbers, dates and amounts display as
    ''' cell text and are not validated as typed values by the column.
    ''' </summary>
    Friend WithEvents gBASearchNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gBASearchDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gBASearchAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gBASearchMainDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gBASearchAcct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gBASearchAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gBASearchDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' gImpImportAcctclass is a Boolean check box per import row, kept apart from the gImpAcctclass
    ''' text column.
    ''' </summary>
    Friend WithEvents gImpImportAcctclass As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gImpStatusDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gImpAcctclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gImpAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each of the two replace check box columns follows the value column it is paired with, the
    ''' amount and the FTE.
    ''' </summary>
    Friend WithEvents gImpReplaceAmount As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gImpFTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gImpReplaceFTE As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gImpAccountDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gImpDetailDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gImpDetailDesc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gImpAccountLineStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is the last control field. The fields after it hold form state.
    ''' </summary>
    Friend WithEvents gImpIdx As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' This is the only Public field shown. The control fields are Friend and the state fields are
    ''' Private, so this one alone can be reached from outside the assembly.
    ''' </summary>
    Public _SSManager As TELTANORStatusStripManager


    ''' <summary>
    ''' This starts as False. A forced termination is not flagged unless code sets it.
    ''' </summary>
    Private _IsForcedTermination As Boolean

#Region " Form Modes and Common Methods "

    ' Model Program Modes

    ' Quick Entry Modes

    ' Accounts Entry Modes

    ' Import Modes

    ' Benefit Amount To Row Modes

    ' Benefit Object To Row Modes

    ' Benefit Acctclass To Column Modes

    ' Budget Action Modes


#End Region

End Class
