' Declares the helper types and grid column identifiers nested in the frmPP0070BC form. Nemo holds
' a mnemonic string together with key and account positions and sizes, and ValDate pairs a numeric
' value with a date plus a delta that is set separately. ColNames supplies grid column names as
' string constants, while the ECol enums give zero-based column ordinals for each grid, using the
' same prefixes (E, H, SAD, BCH, SS, SUM). Index-based access only reaches the intended column
' while an enum's member order matches that grid's column order.
Imports System.Data.SqlClient
Imports QSSNETShared.Shared
Imports QSSNETControls
Imports QSSNETShared.DBShared
Imports QSSNETShared
Imports QSSNETDatabases
Partial Public Class frmPP0070BC
    Inherits System.Windows.Forms.Form
    Partial Private Class Nemo
        ''' <summary>
        ''' Starts as an empty string, but the only constructor always overwrites it with the value
        ''' passed in, which may be Nothing.
        ''' </summary>
        Private _Mnemonic As String = ""
        ''' <summary>
        ''' Position and size are stored as plain integers with no range check, so negative or
        ''' oversized values are kept as given.
        ''' </summary>
        Public Property KeyPos As Integer
            Get
                Return _KeyPos
            End Get
            Set(ByVal value As Integer)
                _KeyPos = value
            End Set
        End Property
        Public Property KeySize As Integer
            Get
                Return _KeySize
            End Get
            Set(ByVal value As Integer)
                _KeySize = value
            End Set
        End Property
        ''' <summary>
        ''' Like the key pair, the account position and size are unchecked and stay 0 until
        ''' assigned.
        ''' </summary>
        Public Property AcctPos As Integer
            Get
                Return _AcctPos
            End Get
            Set(ByVal value As Integer)
                _AcctPos = value
            End Set
        End Property
        Public Property AcctSize As Integer
            Get
                Return _AcctSize
            End Get
            Set(ByVal value As Integer)
                _AcctSize = value
            End Set
        End Property
        Public Property Mnemonic As String
            Get
                Return _Mnemonic
            End Get
            Set(ByVal value As String)
                _Mnemonic = value
            End Set
        End Property
        ''' <summary>
        ''' Because this is the only constructor, every Nemo needs a mnemonic when it is created,
        ''' and its four integer properties start at 0.
        ''' </summary>
        Public Sub New(ByVal theMnemonic As String)
            _Mnemonic = theMnemonic
        End Sub
    End Class
    Private Class ValDate
        ''' <summary>
        ''' The constructor does not set Delta, so it stays 0 until a caller assigns it.
        ''' </summary>
        Public Property Delta As Double
        Public Property Value As Double
        Public Property Dte As Date
        Public Sub New(ByVal newValue As Double, ByVal newDate As Date)
            Value = newValue
            Dte = newDate
        End Sub
    End Class
#Region "Grid Columns"
    ''' <summary>
    ''' Const members are shared and need no instance, so initialized is the only per-instance
    ''' field, and it defaults to False.
    ''' </summary>
    Private Structure ColNames
        Public initialized As Boolean
        Public Const _BCH_View As String = "colBCH_View"
        Public Const _BCH_Status As String = "colBCH_Status"
        Public Const _BCH_FY As String = "colBCH_FY"
        Public Const _BCH_ID As String = "colBCH_ID"
        Public Const _BCH_KeyField As String = "colBCH_KeyField"
        Public Const _BCH_AcctClass As String = "colBCH_AcctClass"
        Public Const _BCH_SSCode As String = "colBCH_SSCode"
        Public Const _BCH_SSName As String = "colBCH_SSName"
        Public Const _E_Delete As String = "colE_Delete"
        Public Const _E_Effective As String = "colE_Effective"
        Public Const _E_Budgeted As String = "colE_Budgeted"
        Public Const _E_Description As String = "colE_Description"
        Public Const _E_Status As String = "colE_Status"
        Public Const _H_ID As String = "colH_ID"
        Public Const _H_Delete As String = "colH_Delete"
        Public Const _H_Change As String = "colH_Change"
        Public Const _H_Available As String = "colH_Available"
        Public Const _H_Quantity As String = "colH_Quantity"
        Public Const _H_Description As String = "colH_Description"
        Public Const _H_Flag As String = "colH_Flag"
        Public Const _H_AuditID As String = "colH_AuditID"
        Public Const _H_AuditDate As String = "colH_AuditDate"
        Public Const _H_AuditTime As String = "colH_AuditTime"
        Public Const _SUM_EffectiveDate As String = "colSUM_EffectiveDate"
        Public Const _SUM_Budgeted As String = "colSUM_Budgeted"
        Public Const _SUM_Description As String = "colSUM_Description"
        Public Const _SUM_F As String = "colSUM_F"
        Public Const _SUM_AuditID As String = "colSUM_AuditID"
        Public Const _SUM_AuditDate As String = "colSUM_AuditDate"
        Public Const _SUM_AuditTime As String = "colSUM_AuditTime"
        Public Const _SAD_Budgeted As String = "colSAD_Budgeted"
        Public Const _SAD_Position_X As String = "colSAD_Position_X"
        Public Const _SAD_Released As String = "colSAD_Released"
        Public Const _SAD_Assigned_X As String = "colSAD_Assigned_X"
        Public Const _SAD_X2 As String = "colSAD_X2"
        Public Const _SAD_Available As String = "colSAD_Available"
        Public Const _SAD_Date As String = "colSAD_Date"
        Public Const _SS_SalarySchedule As String = "colSS_SalarySchedule"
        Public Const _SS_RangeBegin As String = "colSS_RangeBegin"
        Public Const _SS_RangeEnd As String = "colSS_RangeEnd"
    End Structure 'ColNames
    ''' <summary>
    ''' Members take the implicit values 0 through 4, in the same order as the _E_ name constants.
    ''' </summary>
    Private Enum EColE As Integer
        Delete
        Effective
        Budgeted
        Description
        Status
    End Enum
    ''' <summary>
    ''' Values run from ID = 0 to AuditTime = 9, in the same order as the _H_ constants.
    ''' </summary>
    Private Enum EColH As Integer
        ID
        Delete
        Change
        Available
        Quantity
        Description
        Flag
        AuditID
        AuditDate
        AuditTime
    End Enum
    Private Enum EColSAD As Integer
        Budgeted
        Position_X
        Released
        Assigned_X
        X2
        Available
        ''' <summary>
        ''' SBDate has value 6, the last SAD ordinal, and sits in the position of the _SAD_Date
        ''' name.
        ''' </summary>
        SBDate
    End Enum
    Private Enum EColBCH As Integer
        View
        Status
        FY
        ID
        KeyField
        ''' <summary>
        ''' The explicit 5 is the value SSCode would get anyway (View 0 through KeyField 4), so
        ''' SSName follows as 6.
        ''' </summary>
        SSCode = 5
        SSName
    End Enum
    Private Enum EColSS As Integer
        SalarySchedule
        SSName
        RangeBegin
        RangeEnd
        ''' <summary>
        ''' SeqNo is ordinal 4, after RangeEnd at 3.
        ''' </summary>
        SeqNo
    End Enum
    ''' <summary>
    ''' Values run from EffectiveDate = 0 to AuditTime = 6.
    ''' </summary>
    Private Enum EColSUM As Integer
        EffectiveDate
        Budgeted
        Description
        F
        AuditID
        AuditDate
        AuditTime
    End Enum
#End Region
End Class
