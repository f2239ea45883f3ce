' Stand-in for the absent TELTANORSystem framework: the data grid of its forms.
Imports System.Text

Namespace GUI.Controls

    Public Class TELTANORGridNET
        Inherits DataGridView

        Public Enum GridColumnType
            TransactionGrid
        End Enum

        Private _editedNewRow, _adding As Boolean
        Public Property AutoTabInReadOnlyCell As Boolean : Public Property ChangeCellOnRightClick As Boolean : Public Property ColumnType As GridColumnType
        Public Property FileSaveLocation As String : Public Property GlobalGLDSYSDistrict As Object : Public Property GridBold As Boolean
        Public Property GridFont As Font : Public Property GrowingCombo As Boolean : Public Property HeaderBold As Boolean
        Public Property HeaderFont As Font : Public Property ImportBypassRowsWithDuplicateData As Boolean : Public Property ImportColumns As Integer
        Public Property ImportMaximumRows As Integer : Public Property ImportProcessEveryAcctLine As Boolean : Public Property InterceptTabs As Boolean
        Public Property JustCalculateNoOfPages As Boolean : Public Property Persistence As Boolean : Public Property PresetNewAccountClassColumnWithWildCards As Boolean
        Public Property ProcessBackTabKeyPressed As Boolean : Public Property RowHeight As Integer : Public Property SmartCombo As Boolean
        Public Property WordWrap As Boolean

        Public Property AllowAddNew As Boolean
            Get
                Return AllowUserToAddRows
            End Get
            Set(ByVal value As Boolean)
                AllowUserToAddRows = value
            End Set
        End Property

        Public Property Editable As Boolean
            Get
                Return Not [ReadOnly]
            End Get
            Set(ByVal value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property

        Public Sub SetCellValue(ByVal col As Integer, ByVal row As Integer, ByVal value As Object)
            Do While row >= Rows.Count OrElse Rows(row).IsNewRow
                Rows.Add()
            Loop
            Rows(row).Cells(col).Value = value
        End Sub

        Public Function GetCellValue(ByVal col As Integer, ByVal row As Integer) As Object
            Dim v As Object = Rows(row).Cells(col).Value
            Return If(TypeOf v Is DBNull, Nothing, v)
        End Function

        ''' <summary>Adds rows; Mono would begin an edit in an edit-on-enter grid there, before the caller fills them.</summary>
        Public Sub AddRow(ByVal count As Integer)
            _adding = True
            Try
                If count > 0 Then Rows.Add(count)
            Finally
                _adding = False
            End Try
        End Sub

        Public Sub AddRow(ByVal values() As String)
            Rows.Add(CType(values, Object()))
        End Sub

        Public Sub RemoveRow(ByVal row As Integer)
            Rows.RemoveAt(row)
        End Sub

        Public Sub GoToRow(ByVal row As Integer)
            If row < 0 OrElse row >= Rows.Count Then Return
            Dim cols As List(Of DataGridViewColumn) = VisibleColumns()
            ClearSelection()
            If cols.Count > 0 Then CurrentCell = Rows(row).Cells(cols(0).Index)
            Rows(row).Selected = True
        End Sub

        Public Sub ChangeARowsBackColor(ByVal row As Integer, ByVal c As Color)
            Rows(row).DefaultCellStyle.BackColor = c
        End Sub

        Public Sub ChangeARowsForeColor(ByVal row As Integer, ByVal c As Color)
            Rows(row).DefaultCellStyle.ForeColor = c
        End Sub

        Public Function GetColumnWidths() As Integer()
            Dim w(Columns.Count - 1) As Integer
            For Each c As DataGridViewColumn In Columns
                w(c.Index) = c.Width
            Next
            Return w
        End Function

        ''' <summary>
        ''' Validates the editing control before the cell, as on Windows, where it is validated when the
        ''' focus leaves it; Mono ends the edit without validating it, so the forms' handlers would not run.
        ''' </summary>
        Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
            If IsCurrentCellInEditMode AndAlso EditingControl IsNot Nothing Then
                Dim c As New ComponentModel.CancelEventArgs
                GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(EditingControl, {c})
                e.Cancel = c.Cancel
            End If
            If Not e.Cancel Then MyBase.OnCellValidating(e)
        End Sub

        ''' <summary>Notes an edit in the row for new records (see OnCellValidated); refuses the edits Mono begins while AddRow adds rows.</summary>
        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            _editedNewRow = e.RowIndex = NewRowIndex
            e.Cancel = _adding
            If Not e.Cancel Then MyBase.OnCellBeginEdit(e)
        End Sub

        ''' <summary>
        ''' Mono raises CellValidated before it stores the edited value, and makes the row for new records a
        ''' row only after the edit, dropping what was written into it before; Windows stores the value first
        ''' and announces the row with RowsAdded. So a cell validated during an edit is validated once the
        ''' edit is over, after a row begun in the row for new records is announced.
        ''' </summary>
        Protected Overrides Sub OnCellValidated(ByVal e As DataGridViewCellEventArgs)
            If Not IsCurrentCellInEditMode Then MyBase.OnCellValidated(e) : Return
            Dim added As Boolean = _editedNewRow
            BeginInvoke(New Action(Sub()
                                       If e.RowIndex >= Rows.Count OrElse Rows(e.RowIndex).IsNewRow Then Return
                                       If added Then OnRowsAdded(New DataGridViewRowsAddedEventArgs(e.RowIndex, 1))
                                       MyBase.OnCellValidated(e)
                                   End Sub))
        End Sub

        ''' <summary>
        ''' Selects the item of a combo cell's value in its editing control, as on Windows; Mono selects by the
        ''' data source's position instead and would store the text shown when the edit ends.
        ''' </summary>
        Protected Overrides Sub OnEditingControlShowing(ByVal e As DataGridViewEditingControlShowingEventArgs)
            Dim cb As ComboBox = TryCast(e.Control, ComboBox), cell As DataGridViewComboBoxCell = TryCast(CurrentCell, DataGridViewComboBoxCell)
            If cb IsNot Nothing AndAlso cell IsNot Nothing AndAlso cell.ValueMember <> "" AndAlso cell.Value IsNot Nothing Then
                Dim i As Integer = cb.FindStringExact(cell.Value.ToString)
                If i >= 0 Then cb.SelectedIndex = i Else cb.SelectedValue = cell.Value
            End If
            MyBase.OnEditingControlShowing(e)
        End Sub

        Public Sub OutputGrid()
            Dim cols As List(Of DataGridViewColumn) = VisibleColumns()
            Dim sb As New StringBuilder
            sb.AppendLine(String.Join(",", cols.ConvertAll(Function(x) Csv(x.HeaderText)).ToArray()))
            For Each r As DataGridViewRow In Rows
                If r.IsNewRow OrElse Not r.Visible Then Continue For
                sb.AppendLine(String.Join(",", cols.ConvertAll(Function(x) Csv(CellText(r.Cells(x.Index)))).ToArray()))
            Next
            Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), If(Name = "", "Grid", Name) & "_" & Now.ToString("yyyyMMdd_HHmmssfff") & ".csv")
            IO.File.WriteAllText(file, sb.ToString())
            System.Windows.Forms.MessageBox.Show("The grid was written to " & file, "Grid output", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

        Private Function VisibleColumns() As List(Of DataGridViewColumn)
            Dim cols As New List(Of DataGridViewColumn)
            For Each c As DataGridViewColumn In Columns
                If c.Visible Then cols.Add(c)
            Next
            cols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
            Return cols
        End Function

        Private Shared Function CellText(ByVal cell As DataGridViewCell) As String
            Try
                Return Convert.ToString(cell.FormattedValue)
            Catch ex As Exception
                Return Convert.ToString(cell.Value)
            End Try
        End Function

        Private Shared Function Csv(ByVal s As String) As String
            If s Is Nothing Then Return ""
            If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return s
            Return """" & s.Replace("""", """""") & """"
        End Function
    End Class

End Namespace
