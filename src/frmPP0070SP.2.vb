' Sets up a data form's lifecycle. Load prepares the status strips and icons, restores the saved
' bounds, sets the title from MyLinkNode, gathers the required fields and opens in view mode.
' FormClosing writes the window's bounds back into the same shared settings globals that
' LoadSettings reads. Ctrl+H toggles highlighting of the required fields.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmPP0070SP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be assigned before the form loads, because Load reads its Name and ModuleOrTaskName and
    ''' fails if it is Nothing.
    ''' </summary>
    Public Property MyLinkNode() As LinkNode

    Private Property OriginalBFTESysParms() As TELTANORSystem.Databases.PERPAY.M_BFTE_SYS_PARMS

    Private Sub frmPP0070SP_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the flag set in FormClosing, so the mnemonics control sees ParentIsClosing as
        ' True only during the close sequence.
        UcFieldMnemonics1.ParentIsClosing = False
    End Sub

    Private Sub frmPP0070SP_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        UcFieldMnemonics1.ParentIsClosing = True

        ' Bounds are captured only in the normal state, so a minimized or maximized close leaves
        ' the previously captured values in place.
        If (Me.WindowState = FormWindowState.Normal) Then
            ' Capture the screen dimensions in the global for saving at termination time
            SettingsPP0070SPFormLocationX = Me.Left.ToString()
            SettingsPP0070SPFormLocationY = Me.Top.ToString()
            SettingsPP0070SPFormWidth = Me.Width.ToString()
            SettingsPP0070SPFormHeight = Me.Height.ToString()
        End If
    End Sub

    Private Sub frmPP0070SP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpStatusStrips()
        SetupIcons()
        LoadSettings()
        SetFormTitle(MyLinkNode.Name & " (" & MyLinkNode.ModuleOrTaskName.Trim() & ")")
        GetRequiredFields()
        Call SetFormMode(DATA_FORM_MODE.VIEW)
    End Sub

    Private Sub frmPP0070SP_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            CoreRoutines.SetupFormCaption(Me, MyLinkNode.Text, GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
            ' Ok to ignore exceptions since it is just a form caption that did not get set
        End Try
    End Sub

    Private Sub frmPP0070SP_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()
        Dim qtbDummy = qtbFY.Editable ' Eliminate "never assigned" warning
    End Sub

    Private Sub Form_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If (e.Control AndAlso (e.KeyCode = Keys.H)) Then
            ' The flag persists between key presses, so successive Ctrl+H presses alternate
            ' between highlighting and unhighlighting.
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the various settings used by this form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadSettings()
        ' The four globals filled by FormClosing supply the bounds restored here.
        modGlobal.LoadFormDimensions(Me, SettingsPP0070SPFormLocationX, SettingsPP0070SPFormLocationY, SettingsPP0070SPFormWidth, SettingsPP0070SPFormHeight, 600, 676)
    End Sub
End Class
