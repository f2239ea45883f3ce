' Declares part of a Windows Forms form: its toolbar and menu items, a grid context menu, grid
' columns, and form-level fields holding record arrays, lookup dictionaries, data tables and
' Boolean flags. The controls are declared WithEvents so handler methods elsewhere in the class
' can attach to them with Handles clauses. None of the fields has an initializer, so arrays,
' dictionaries and tables start as Nothing and the Booleans start as False until other code
' assigns them.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.WinForms


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPP0070BC
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents tslLocateID As ToolStripLabel
    Friend WithEvents tstID As ToolStripTextBox
    Friend WithEvents tsbSaveTransactions As ToolStripButton
    Friend WithEvents tsmSaveTransactions As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_BCHGrid As ContextMenuStrip
    Friend WithEvents tcsmAccountClass As ToolStripMenuItem
    ''' <summary>
    ''' A DataGridViewButtonColumn draws a button in each row and raises the grid's CellContentClick
    ''' event when that button is clicked.
    ''' </summary>
    Friend WithEvents colBCH_View As DataGridViewButtonColumn
    Friend WithEvents colBCH_Status As DataGridViewTextBoxColumn
    Friend WithEvents colBCH_FY As DataGridViewTextBoxColumn
    Friend WithEvents colBCH_ID As DataGridViewTextBoxColumn
    Friend WithEvents colBCH_KeyField As DataGridViewTextBoxColumn
    Friend WithEvents colBCH_AcctClass As DataGridViewTextBoxColumn
    Friend WithEvents colBCH_SSCode As DataGridViewTextBoxColumn
    Friend WithEvents colBCH_SSName As DataGridViewTextBoxColumn

    Private _SSManager As TELTANORStatusStripManager
    Private _PinkON As Boolean

    Dim BCHs() As D_BFTE_CTL_HDR
    Dim _SystemParms() As M_BFTE_SYS_PARMS
    Dim _tempBFTE_CTL_HDR As D_BFTE_CTL_HDR

    Dim _tempBFTE_CTL_TRANS() As D_BFTE_CTL_TRANS

    Dim _OriginalBFTE_CTL_MONTH As D_BFTE_CTL_MONTH
    Dim _tempBFTE_CTL_MONTHs() As D_BFTE_CTL_MONTH

    ''' <summary>
    ''' A SortedDictionary keeps its entries ordered by the default string comparer, so enumerating
    ''' it yields transactions in key order.
    ''' </summary>
    Dim _HistoryDictionary As SortedDictionary(Of String, D_BFTE_CTL_TRANS)
    Dim _PCRangeDefsDictionary As Dictionary(Of String, D_PC_RANGE_DEF)
    Dim _RangeTable As DataTable

    Dim _tempListOfControlScheduleRanges As List(Of GlobalServerCalls.SSRange)

    Dim _PostctlUsersec As UserSecurityManager.USERSEC_POSCTL

    ''' <summary>
    ''' Each flag starts as False and is not set anywhere in this part of the class.
    ''' </summary>
    Dim _ReloadSavedControl As Boolean
    Dim _FormIsClosing As Boolean
    Dim _Deleting As Boolean
    Dim _LoadingRangeDefHeader As Boolean
    Dim _SaveTransactionsOnly As Boolean

    Dim _SSTable As DataTable

    Dim _BFTESummaryDontSwitchTab As Boolean
    Dim _FormIsLoaded As Boolean
End Class
