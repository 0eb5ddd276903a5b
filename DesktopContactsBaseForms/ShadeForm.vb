' A borderless window docked at the top-right of the first screen that grows to a target height
' when the mouse enters and shrinks back to a two-pixel strip otherwise. Mouse leave and the
' MouseOnTab setter arm timerFade, whose single tick retracts only when neither the form nor the
' tab holds the mouse. Expand and Retract each enable one sizing timer and disable the other, so
' only one direction runs at a time. Resized and Opacified let listeners follow every height and
' visibility change.
Imports System.Runtime.InteropServices
Public Class ShadeForm
    <DllImport("user32.dll", EntryPoint:="GetWindowLong")> Public Shared Function GetWindowLong(ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer
    End Function
    <DllImport("user32.dll", EntryPoint:="SetWindowLong")> Public Shared Function SetWindowLong(ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    End Function
    Private boolSave As Boolean = False
    Private boolLoaded As Boolean = False
    Private strPath As String = _
        Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\notes.rtf"
    Private myScreen As Screen
    Private intHeight As Integer = 0
    Private boolMouseOnTab As Boolean = False
    Private boolMouseOnMe As Boolean = False
    Private boolClose As Boolean = False
    Private boolRetractOnMouseLeave As Boolean = True
    Public Event Opacified(ByRef sender As Object)
    Public Event Resized(ByRef sender As Object)
    Private intSpeed As Integer = 4
    Public Property PixelsPerMillisecond() As Integer
        Get
            Return intSpeed
        End Get
        Set(ByVal Value As Integer)
            intSpeed = Value
        End Set
    End Property

    Public Property RetractOnMouseLeave() As Boolean
        Get
            Return boolRetractOnMouseLeave
        End Get
        Set(ByVal Value As Boolean)
            boolRetractOnMouseLeave = Value
        End Set
    End Property

    Public Property MouseOnTab() As Boolean
        Get
            Return boolMouseOnTab
        End Get
        Set(ByVal Value As Boolean)
            ' Writes are ignored while the form is hidden at opacity 0; clearing the flag arms
            ' timerFade, so retraction waits one tick and re-entering the form in time cancels it.
            If Me.Opacity <> 0 Then
                boolMouseOnTab = Value
                If Value = False Then
                    Me.timerFade.Enabled = True
                End If
            End If
        End Set
    End Property

  
    Public Shadows Property Height() As Integer
        Get
            Return MyBase.Height


        End Get
        Set(ByVal Value As Integer)
            MyBase.Height = Value
            RaiseEvent Resized(Me)
        End Set
    End Property
    ''' <summary>
    ''' Holds the height timerExpand grows toward; it also applies that height at once through the
    ''' shadowed Height, so Resized is raised twice per set.
    ''' </summary>
    Public Property NewHeight() As Integer
        Get
            Return intHeight
        End Get
        Set(ByVal Value As Integer)
            intHeight = Value
            Me.Height = Value
            RaiseEvent Resized(Me)
        End Set
    End Property

    Public Shadows Sub Close()
        boolClose = True
        MyBase.Close()
    End Sub
    Protected Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only the Close method above sets boolClose, so any other close request is cancelled and
        ' the form is just made invisible.
        If Not boolClose Then e.Cancel = True
        Me.Opacity = 0
        RaiseEvent Opacified(Me)
    End Sub

    Protected Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim formHandle As Integer = Me.Handle.ToInt32()
        ' ORing into the current value sets bit &H80 at index -20 while keeping every other bit.
        SetWindowLong(formHandle, -20, GetWindowLong(formHandle, -20) Or &H80)
        Me.Icon = Nothing
        ' Mono frames a borderless form that shows no icon, which leaves no room at 2 pixels.
        Me.ShowIcon = True
        myScreen = Screen.AllScreens(0)
        Me.Top = myScreen.Bounds.Top
        ' Aligns the form's right edge with the screen's right edge.
        Me.Left = myScreen.Bounds.Right - Me.Width
        boolLoaded = True
    End Sub
    Protected Sub Form1_MouseEntered(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        boolMouseOnMe = True
        timerFade.Enabled = False
        Expand()
    End Sub
    Protected Sub Form1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        boolMouseOnMe = False
        If boolRetractOnMouseLeave Then
            timerFade.Enabled = True
        End If
    End Sub

    Protected Sub frmNotes_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        ' Only a fully opaque form is retracted, so deactivating an already hidden form does
        ' nothing.
        If Me.Opacity = 1 Then
            boolMouseOnMe = False
            Retract()
        End If
    End Sub

    Protected Sub timerFade_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerFade.Tick
        ' Disabling first makes the timer one-shot: each arming gives exactly one retraction
        ' check.
        timerFade.Enabled = False

        If boolMouseOnTab = False And boolMouseOnMe = False Then

            Retract()


        End If
    End Sub

    Protected Sub timerFadeAdvancement_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerFadeAdvancement.Tick

        ' Retracting stops at 2 pixels, whatever the step.
        Me.Height = Math.Max(Me.Height - intSpeed, 2)


        RaiseEvent Resized(Me)

        ' The Math.Max clamp makes exactly 2 reachable for any step, which stops the timer and
        ' hides the form.
        If Me.Height = 2 Then
            timerFadeAdvancement.Enabled = False
            Me.Opacity = 0
            RaiseEvent Opacified(Me)
        End If
        Dim formHandle As Integer = Me.Handle.ToInt32()
        ' The style bit is ORed in again on every shrink step.
        SetWindowLong(formHandle, -20, GetWindowLong(formHandle, -20) Or &H80)

    End Sub

    Sub Expand()
        timerExpand.Enabled = True
        timerFadeAdvancement.Enabled = False

    End Sub
    Sub Retract()
        timerFadeAdvancement.Enabled = True
        timerExpand.Enabled = False
    End Sub

    Protected Sub timerExpand_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerExpand.Tick
        Me.Opacity = 1
        Me.TopMost = True
        ' The half-step tolerance stops growth near the target: with step 4 and target 100,
        ' growing from 2 gives 2, 6, …, 98, and at 98 the sum 100 is not below 100, so it stops
        ' there, within half a step.
        If Me.Height + (intSpeed / 2) < intHeight Then
            Me.Height = Me.Height + intSpeed


            RaiseEvent Resized(Me)
        Else
            timerExpand.Enabled = False

        End If

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
