' Stand-in for the absent TELTANORSystem framework: status strips, print screen, required-field
' highlighting and the message box with caller-chosen button captions. The printer is a device
' and is not rebuilt: a printed window is written to a PNG file.
Imports System.IO
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Namespace TELTANORNetBase

    Public Class TELTANORStatusStripManager
        Private ReadOnly _owner As Form
        Private _message, _mode As ToolStripStatusLabel
        Private _progress As ToolStripProgressBar

        Public Sub New(ByVal owner As Form)
            _owner = owner
        End Sub

        Public ReadOnly Property DataAccessModePanel As ToolStripStatusLabel
            Get
                Return _mode
            End Get
        End Property

        Public ReadOnly Property ProgressbarPanel As ToolStripProgressBar
            Get
                Return _progress
            End Get
        End Property

        Public Property DataAccessMode As DATA_FORM_MODE

        ''' <summary>Builds the strip: message, mode, user, progress, district, year, date, server, program; each flag shows one panel.</summary>
        Public Sub SetUpStatusStrips(ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean, ByVal b4 As Boolean, ByVal b5 As Boolean, ByVal b6 As Boolean, ByVal b7 As Boolean, ByVal b8 As Boolean, ByVal b9 As Boolean, ByVal mode As TELTANORStatusStripMode, ByVal dataMode As DATA_FORM_MODE)
            Dim strip As New StatusStrip With {.Name = "TELTANORStatusStrip"}
            _message = New ToolStripStatusLabel With {.TextAlign = ContentAlignment.MiddleLeft, .Visible = b1}
            _mode = New ToolStripStatusLabel With {.Visible = b2, .BorderSides = ToolStripStatusLabelBorderSides.Left}
            _progress = New ToolStripProgressBar With {.Visible = False}
            ' Its form disposes it; Mono's finalizer would dispose the drawn bar again after the display is gone.
            GC.SuppressFinalize(_progress)
            strip.Items.AddRange(New ToolStripItem() {_message, _mode, New ToolStripStatusLabel With {.Spring = True},
                New ToolStripStatusLabel(TELTANORClass.UserName) With {.Visible = b3}, _progress,
                New ToolStripStatusLabel(TELTANORClass.UserDiNo) With {.Visible = b5},
                New ToolStripStatusLabel(TELTANORClass.UserYear) With {.Visible = b6},
                New ToolStripStatusLabel(Today.ToShortDateString) With {.Visible = b7},
                New ToolStripStatusLabel(StandInServer.Setting("SID", "")) With {.Visible = b8},
                New ToolStripStatusLabel(TELTANORGlobal.ApplicationFriendlyName) With {.Visible = b9}})
            _owner.Controls.Add(strip)
            DataAccessMode = dataMode
        End Sub

        Public Sub setStatusMessage(ByVal message As String)
            If _message IsNot Nothing Then _message.Text = message
            TELTANORGlobal.AddStatus(2, message)
        End Sub

        Public Shared Sub setStatusMessage(ByVal f As Form, ByVal message As String)
            For Each s As StatusStrip In f.Controls.OfType(Of StatusStrip)()
                s.Items(0).Text = message
            Next
        End Sub
    End Class

    Public Class TELTANORFormPrinter
        ''' <summary>Writes an image of the window as the screen shows it to a PNG file and says where.</summary>
        Public Shared Sub PrintForm(ByVal f As Form, ByVal b1 As Boolean, ByVal b2 As Boolean)
            Dim file As String = Path.Combine(Path.GetTempPath, f.Name & "-" & Now.ToString("yyyyMMdd-HHmmss") & ".png")
            Dim r As Rectangle = f.RectangleToScreen(f.ClientRectangle)
            For Each m As ToolStripDropDownItem In f.Controls.OfType(Of MenuStrip).SelectMany(Function(s) s.Items.OfType(Of ToolStripDropDownItem))
                m.HideDropDown()
            Next
            f.Activate()
            Application.DoEvents()
            f.Refresh()
            Using bmp As New Bitmap(Math.Max(r.Width, 1), Math.Max(r.Height, 1)), g As Graphics = Graphics.FromImage(bmp)
                g.CopyFromScreen(r.Location, Point.Empty, bmp.Size)
                bmp.Save(file, Imaging.ImageFormat.Png)
            End Using
            MessageBox.Show("The window was printed to " & file, TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub
    End Class

    ''' <summary>Colours a window's required fields; a coloured field keeps the colour until cleared, whatever colour the window gives it meanwhile.</summary>
    Public Class RequiredFieldsHighlighter
        Private Shared ReadOnly _forms As New Dictionary(Of Form, Control())
        Private Shared ReadOnly _colors As New Dictionary(Of Control, Color)

        ''' <summary>The colour a field shows when not highlighted.</summary>
        Friend Shared Function PlainColor(ByVal c As Control) As Color
            Return If(_colors.ContainsKey(c), _colors(c), c.BackColor)
        End Function

        ''' <summary>Gives a field a colour, kept behind the highlight while it lasts.</summary>
        Friend Shared Sub SetColor(ByVal c As Control, ByVal value As Color)
            If _colors.ContainsKey(c) Then _colors(c) = value Else c.BackColor = value
        End Sub

        Public Shared Sub RegisterForm(ByVal f As Form, ByVal controls() As Control)
            _forms(f) = If(controls, New Control() {})
        End Sub

        Public Shared Sub HighlightRequiredFields(ByVal f As Form)
            If Not _forms.ContainsKey(f) Then Return
            For Each c As Control In _forms(f)
                If Not _colors.ContainsKey(c) Then _colors(c) = c.BackColor
                c.BackColor = Color.Pink
            Next
        End Sub

        Public Shared Sub UnHighlightRequiredFields(ByVal f As Form)
            If Not _forms.ContainsKey(f) Then Return
            For Each c As Control In _forms(f)
                If _colors.ContainsKey(c) Then c.BackColor = _colors(c) : _colors.Remove(c)
            Next
        End Sub
    End Class

    Public Class MessageBox

        ''' <summary>A message box whose buttons carry the given captions; without captions, the plain one.</summary>
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, Optional ByVal defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, Optional ByVal okText As String = Nothing, Optional ByVal yesText As String = Nothing, Optional ByVal noText As String = Nothing, Optional ByVal cancelText As String = Nothing, Optional ByVal abortText As String = Nothing, Optional ByVal retryText As String = Nothing, Optional ByVal ignoreText As String = Nothing, Optional ByVal p13 As Integer = 0, Optional ByVal p14 As Object = Nothing, Optional ByVal textAlign As ContentAlignment = ContentAlignment.MiddleLeft) As DialogResult
            If okText Is Nothing AndAlso yesText Is Nothing Then Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon, defaultButton)
            Dim results As DialogResult() = {DialogResult.OK}
            Select Case buttons
                Case MessageBoxButtons.OKCancel : results = {DialogResult.OK, DialogResult.Cancel}
                Case MessageBoxButtons.YesNo : results = {DialogResult.Yes, DialogResult.No}
                Case MessageBoxButtons.YesNoCancel : results = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                Case MessageBoxButtons.AbortRetryIgnore : results = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
                Case MessageBoxButtons.RetryCancel : results = {DialogResult.Retry, DialogResult.Cancel}
            End Select
            Dim captions As New Dictionary(Of DialogResult, String) From {{DialogResult.OK, okText}, {DialogResult.Yes, yesText}, {DialogResult.No, noText},
                {DialogResult.Cancel, cancelText}, {DialogResult.Abort, abortText}, {DialogResult.Retry, retryText}, {DialogResult.Ignore, ignoreText}}
            Using f As New Form With {.Text = caption, .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False, .StartPosition = FormStartPosition.CenterScreen, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
                Dim panel As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .Padding = New Padding(12)}
                panel.Controls.Add(New Label With {.Text = text, .AutoSize = True, .MaximumSize = New Size(500, 0), .TextAlign = textAlign})
                Dim row As New FlowLayoutPanel With {.AutoSize = True}
                For Each r As DialogResult In results
                    row.Controls.Add(New Button With {.Text = captions(r), .DialogResult = r, .AutoSize = True})
                Next
                panel.Controls.Add(row)
                f.Controls.Add(panel)
                f.AcceptButton = CType(row.Controls(Math.Min(CInt(defaultButton) \ 256, row.Controls.Count - 1)), Button)
                Return f.ShowDialog()
            End Using
        End Function

    End Class

End Namespace
