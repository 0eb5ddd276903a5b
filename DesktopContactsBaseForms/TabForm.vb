' Shows a small tab window at the top of the screen, paired with a ShadeForm. Clicking the tab's
' label brings the shade forward and expands it. The shade's Opacified event sends the tab back to
' the screen top, and its Resized event keeps the tab hanging from the shade's bottom edge. Every
' tab registers itself in a shared collection keyed by its Text, and on each tab's first paint the
' first registered tab is made topmost. The objShadeForm property must be set before the form
' loads, and closing is refused until the Exit item or a session-end message allows it.
Imports System.Runtime.InteropServices

Public Class TabForm

    ''' <summary>
    ''' Shared by all tabs and keyed by Text, so a second tab with the same Text is never added;
    ''' items are 1-based, so Item(1) is the first tab registered.
    ''' </summary>
    Private Shared collTabs As New Collection

    Public Event TabGoToTop()

    Private Event Loaded()
    Private WithEvents frmShade As ShadeForm

    <DllImport("user32.dll")> _
    Shared Function GetWindowLong(ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer
    End Function

    <DllImport("user32.dll")> _
    Shared Function SetWindowLong(ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    End Function

    Private boolLoaded As Boolean = False

    Private boolAllowExit As Boolean = False
    ''' <summary>
    ''' &amp;H11 is the Windows WM_QUERYENDSESSION message, sent when the user logs off or shuts
    ''' down.
    ''' </summary>
    Private WM_QUERYENDSESSION As Integer = &H11

    Public Sub New()
        InitializeComponent()
        ' Placed under the right part of the shade before it is shown, so that a Left the
        ' program sets afterwards holds.
        Me.StartPosition = FormStartPosition.Manual
        ' For example, with a first screen 1920 wide and a form 90 wide, Left becomes 1740, two
        ' form widths in from the right edge.
        Me.Left = Screen.AllScreens(0).Bounds.Right - 2 * Me.Width
        AddHandler Me.Load, AddressOf frmTab_Load
    End Sub

    ''' <summary>
    ''' Registers the tab once (Start calls this again for the notes tab), makes it a tool
    ''' window and shows its shade, which starts rolled up and hidden until the tab is clicked.
    ''' </summary>
    Public Sub frmTab_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each tab loads on its own thread.
        SyncLock collTabs
            If Not collTabs.Contains(Me.Text) Then collTabs.Add(Me, Me.Text)
        End SyncLock
        Dim formHandle As Integer = Me.Handle.ToInt32()
        ' -20 is GWL_EXSTYLE and &H80 is WS_EX_TOOLWINDOW; the Or keeps the extended styles
        ' already set.
        SetWindowLong(formHandle, -20, GetWindowLong(formHandle, -20) Or &H80)
        Me.Top = 0
        ' frmShade must already be assigned through objShadeForm, or this line fails.
        frmShade.Show()
        frmShade.Retract()
    End Sub

    Public Property objShadeForm() As ShadeForm
        Get
            Return frmShade
        End Get
        Set(ByVal Value As ShadeForm)
            frmShade = Value
        End Set
    End Property

    Public ReadOnly Property TabCollection() As Collection
        Get
            Return collTabs
        End Get
    End Property

    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value
            ' The collTabs key is taken from Text when Load runs, so renaming a tab later changes
            ' the label but not the key.
            Label1.Text = Value
        End Set
    End Property

    Private Sub frmTab_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Exit(0) ends the whole process at once, taking every tab and the shade with it;
        ' otherwise the close is cancelled and the tab stays.
        If boolAllowExit Then
            e.Cancel = False
            Environment.Exit(0)
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Me.TopMost = True
        Me.BackColor = Color.DimGray
        frmShade.Opacity = 1 'opacament total.
        frmShade.BringToFront()
        ' Under Mono, BringToFront leaves the focus where it was; Windows moves it to the shade.
        frmShade.Focus()
        frmShade.Expand()
    End Sub

    Private Sub frmShade_Opacified(ByRef sender As Object) Handles frmShade.Opacified
        ' TabGoToTop goes out first, and only then is this tab made topmost and moved back to y 0.
        RaiseEvent TabGoToTop()
        MakeTopMost()
        Me.Top = 0
    End Sub

    Private Sub frmShade_Resized(ByRef sender As Object) Handles frmShade.Resized
        ' Keeps the tab hanging from the shade's lower edge as the shade grows or shrinks.
        Me.Top = frmShade.Bottom
    End Sub

    Private Sub tsmExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmExit.Click
        ' Set before anything closes, so this tab's FormClosing handler lets a close through
        ' instead of cancelling it.
        boolAllowExit = True

        frmShade.Close()

        Environment.Exit(0)
    End Sub

    Private Sub Label1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter
        frmShade.MouseOnTab = True
    End Sub

    Private Sub Label1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.MouseLeave
        frmShade.MouseOnTab = False
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_QUERYENDSESSION Then
            ' Lets FormClosing accept the close that follows a session end instead of cancelling
            ' it.
            boolAllowExit = True
        End If

        MyBase.WndProc(m)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        'tecnica usada: AntiAliasing
        Dim arrPoints(3) As PointF
        Dim arrTypes(3) As Byte

        ' Left triangle (1,0), (1,18), (21,18) fills the bottom-left corner outside the tab's
        ' slanted left side.
        arrPoints(0) = New PointF(1, 0)
        arrPoints(1) = New PointF(1, 18)
        arrPoints(2) = New PointF(21, 18)
        arrPoints(3) = New PointF(1, 0)

        arrTypes(0) = 0 'start line
        arrTypes(1) = 1 'next point
        arrTypes(2) = 1 'next point
        arrTypes(3) = 1

        Dim arrPoints2(3) As PointF
        Dim arrTypes2(3) As Byte

        ' Mirror triangle on the right, from x 70 to 90, so the visible tab is a trapezoid
        ' spanning 1 to 89 on top and 21 to 70 at the bottom.
        arrPoints2(0) = New PointF(89, 0) 'start line
        arrPoints2(1) = New PointF(70, 18) 'next point
        arrPoints2(2) = New PointF(90, 18) 'next point
        arrPoints2(3) = New PointF(89, 0)

        arrTypes2(0) = 0
        arrTypes2(1) = 1
        arrTypes2(2) = 1
        arrTypes2(3) = 1

        Dim graphShape As Graphics = e.Graphics()

        Dim gpthShape As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath(arrPoints, arrTypes)
        Dim gpthShape2 As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath(arrPoints2, arrTypes2)

        graphShape.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        graphShape.FillPath(Brushes.Black, gpthShape)
        graphShape.FillPath(Brushes.Black, gpthShape2)

        ' The bottom edge between the two triangles and the two slanted sides outline the visible
        ' tab.
        graphShape.DrawLine(Pens.Black, 20, 17, 70, 17)
        graphShape.DrawLine(Pens.Black, 1, 0, 21, 18)
        graphShape.DrawLine(Pens.Black, 69, 18, 89, 0)
        gpthShape.Dispose()
        gpthShape2.Dispose()

        ' Loaded fires on the first paint only, which comes after Load has put this tab in
        ' collTabs.
        If Not boolLoaded Then
            RaiseEvent Loaded()
        End If
    End Sub

    ''' <summary>
    ''' DarkGray marks the selected tab; GoDarker and Label1_Click use DimGray.
    ''' </summary>
    Public Sub GoLighter()
        'si es la pestaña de selección...
        Me.BackColor = Color.DarkGray
    End Sub

    Public Sub GoDarker()
        'si no es la pestaña de selección...
        Me.BackColor = Color.DimGray
    End Sub

    Public Sub MakeNotTopMost()
        Me.TopMost = False
    End Sub

    Public Sub MakeTopMost()
        Me.TopMost = True
    End Sub

    Private Sub TabForm_Loaded() Handles Me.Loaded
        ' Item(1) is the first tab registered, which may not be this one.
        CType(collTabs.Item(1), TabForm).MakeTopMost()
        boolLoaded = True
    End Sub

    Private Sub ContextMenuStrip1_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Opened
        ' Raises the same event as frmShade_Opacified, but leaves TopMost and position unchanged.
        RaiseEvent TabGoToTop()
    End Sub

End Class
