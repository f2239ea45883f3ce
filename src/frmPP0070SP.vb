' Declares the designer-managed half of a Windows Forms form: its controls as WithEvents fields, a
' few private state fields, and the Dispose override that releases designer components. The
' controls form three groups, each pairing a reset check box with labels for an ID, a time and a
' date. The toolbar buttons mirror the menu items one for one. Because the class is Partial, code
' in any other declaration of frmPP0070SP can use every field declared here.
#Region " Option Statements "
Option Explicit On
Option Strict On
#End Region
#Region " Imports "
Imports System.Data.SqlClient
Imports TELTANORSystem
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.FuncReturnCode
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.MsgBoxBtns
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.MsgBoxReturn
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.LinkCode
Imports TELTANORSystem.Functions
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Strings
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Utilities
#End Region
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPP0070SP
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Container for designer-created components that need disposal; it stays Nothing when no such
    ''' component was added, which is why Dispose tests it before use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets event handlers attach through Handles clauses, and Friend makes each control
    ''' reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents qchkEnforceBfte As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkCtlReqRange As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkControlsRequireSchedule As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkResetPP02PO As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    ''' <summary>
    ''' Each reset check box is followed by its own ID, time and date labels, with a TeltanorLabel
    ''' field between each; the same layout repeats for the PP0020 and synch groups.
    ''' </summary>
    Friend WithEvents qlLastPp02poId As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel7 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlLastPp02poTime As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel9 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlLastPp02poDate As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel11 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qchkResetPP0020 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qlLastPp0020Id As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel13 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlLastPp0020Time As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel15 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlLastPp0020Date As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel17 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qchkResetSync As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qlLastSynchId As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel19 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlLastSynchTime As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel21 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlLastSynchDate As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel23 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel24 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel25 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbFieldHeading As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFieldPrompt As TELTANORSystem.GUI.Controls.TELTANORTextBox
    ''' <summary>
    ''' Each menu item here has a matching toolbar button below (Inspect, Add, Delete, Change,
    ''' SaveAndStay, SaveAndReturn, LoadFromYear), so a change to one action usually means touching
    ''' both controls.
    ''' </summary>
    Friend WithEvents tsmInspect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSaveAndStay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveAndReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSaveAndReturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveAndStay As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbChange As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbInspect As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbLoadFromYear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmLoadFromYear As System.Windows.Forms.ToolStripMenuItem
#Region "Properties Declarations"
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private _PinkON As Boolean
#End Region
#Region "Variable Declarations"
    ''' <summary>
    ''' Until assigned, this holds the zero value of DATA_FORM_MODE, as every enum field does.
    ''' </summary>
    Private _mode As DATA_FORM_MODE
#End Region
#Region "Constants"
    ''' <summary>
    ''' Shared means every open instance of the form reads and writes this one array; the bound 100
    ''' gives 101 slots, indices 0 through 100, all starting as Nothing.
    ''' </summary>
    Private Shared dataPP0070SP(100) As String
#End Region
#Region "System Generated Code"
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form's Dispose still runs when disposing the
        ' components throws.
        Try
            ' Components are released only when disposing is True; on the False path, other
            ' managed objects may already be finalized, so only the base call runs.
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
#End Region
End Class
