' Shows a small statistics window with the uptime, the AppStateModule.HandCount value and the
' start time, then closes itself when Timer1 elapses. On load it goes back to the position saved
' in My.Settings, or to the screen centre if none was saved. On closing it saves its position
' again. The window can be dragged by the form or by any of its labels: MouseDown records the grab
' point and pauses the timer, MouseMove shifts the form, and MouseUp ends the drag and restarts
' the timer. The blMove, intPrevX and intPrevY fields carry that state from each press to its
' moves and release.
Option Explicit On
Option Strict On
Option Infer Off
Imports System.Timers
Imports System.Windows.Forms
Imports System.Globalization
Namespace ProcessHandleWatcher
Public Class FrmStats
    ''' <summary>
    ''' Last position this instance wrote to settings. Both start at 0, so the first close saves
    ''' unless the form sits exactly at (0,0).
    ''' </summary>
    Private StatsPosX, StatsPosY As Integer

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Settings are written and saved only when the position differs from the last one this
    ''' instance saved, which avoids a needless Save on every close.
    ''' </summary>
    Private Sub FrmStats_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If StatsPosX <> Me.Left OrElse _
            StatsPosY <> Me.Top Then
            StatsPosX = Me.Left
            StatsPosY = Me.Top
            With My.Settings
                .StatsX = Me.Left
                .StatsY = Me.Top
                .Save()
            End With
        End If
    End Sub

    Private Sub FrmStats_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Uptime is measured from AppStateModule.StartTime to the current local time.
        Dim uptime As TimeSpan = Now.Subtract(AppStateModule.StartTime)
        ' A negative stored coordinate means no position has been saved yet, so the window is
        ' centred instead.
        If My.Settings.StatsX < 0 OrElse My.Settings.StatsY < 0 Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Left = My.Settings.StatsX
            Me.Top = My.Settings.StatsY
        End If
        ' Days and fractional seconds are dropped here. For example, an uptime of 1 day, 2 hours,
        ' 3 minutes and 4.5 seconds is shown as 02:03:04.
        Dim elapsed As New TimeSpan(uptime.Hours, uptime.Minutes, uptime.Seconds)
        ' Each label's text is the string from TextResources.GetString11 followed by two spaces
        ' and the value.
        lblTime.Text = TextResources.GetString11() & Space(2) & elapsed.ToString
        ' "F0" formats the count with no decimal places, using the current culture's digit
        ' grouping.
        lblHands.Text = TextResources.GetString11() & Space(2) & AppStateModule.HandCount.ToString("F0", CultureInfo.CurrentCulture)
        lblStart.Text = TextResources.GetString11() & Space(2) & AppStateModule.StartTime.ToString(CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' The auto-close countdown starts only once the window is actually shown, so the full interval
    ''' counts from when it becomes visible.
    ''' </summary>
    Private Sub FrmStats_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The window is raised only when some other window holds the foreground, compared by
        ' native handle.
        If NativeMethods.GetForegroundWindow() <> Me.Handle Then
            Me.BringToFront()
        End If
        Timer1.Start()
    End Sub

    Private Sub Timer1_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        ' The timer is stopped before closing so a repeating Elapsed cannot fire again while or
        ' after the form closes.
        Timer1.Stop()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Drag state shared by the form's handlers and every label's handlers. The previous X and Y
    ''' are the cursor position where the button was pressed, in the pressed control's own
    ''' coordinates.
    ''' </summary>
    Private blMove As Boolean
    Private intPrevX As Integer
    Private intPrevY As Integer

    ''' <summary>
    ''' Pausing the timer keeps the window from closing in the middle of a drag.
    ''' </summary>
    Private Sub FrmStats_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        blMove = True
        intPrevX = e.X
        intPrevY = e.Y
        Timer1.Stop()
    End Sub

    Private Sub FrmStats_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If blMove Then
            ' The form moves by the cursor's offset from the grab point. For example, a press at
            ' (10,5) followed by a move to (14,8) shifts the form by (4,3). Because the form
            ' follows the cursor, the next event again reports a point near (10,5), so the grab
            ' point stays fixed under the pointer.
            Me.Location = New Point(Me.Location.X + e.X - intPrevX, Me.Location.Y + e.Y - intPrevY)
            ' Refresh repaints right away, so the window does not smear while it is being dragged.
            Refresh()
        End If
    End Sub

    Private Sub FrmStats_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        blMove = False
        ' After the first drag the window stays above other windows.
        If Not Me.TopMost Then Me.TopMost = True
        ' Restarting the timer begins a fresh interval, so the window stays open for a full period
        ' after each drag.
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Mouse events on a label go to the label, not the form, so each label repeats the form's drag
    ''' start. The recorded point is in the label's coordinates, and it pairs with that same label's
    ''' MouseMove while the mouse is held.
    ''' </summary>
    Private Sub lblStart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblStart.MouseDown
        blMove = True
        intPrevX = e.X
        intPrevY = e.Y
        Timer1.Stop()
    End Sub

    Private Sub lblHands_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblHands.MouseDown
        blMove = True
        intPrevX = e.X
        intPrevY = e.Y
        Timer1.Stop()
    End Sub

    Private Sub lblTime_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTime.MouseDown
        blMove = True
        intPrevX = e.X
        intPrevY = e.Y
        Timer1.Stop()
    End Sub

    Private Sub Label4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseDown
        blMove = True
        intPrevX = e.X
        intPrevY = e.Y
        Timer1.Stop()
    End Sub

    Private Sub Label3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label3.MouseDown
        blMove = True
        intPrevX = e.X
        intPrevY = e.Y
        Timer1.Stop()
    End Sub

    Private Sub Label2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseDown
        blMove = True
        intPrevX = e.X
        intPrevY = e.Y
        Timer1.Stop()
    End Sub

    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
        blMove = True
        intPrevX = e.X
        intPrevY = e.Y
        Timer1.Stop()
    End Sub

    Private Sub Label5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label5.MouseDown
        blMove = True
        intPrevX = e.X
        intPrevY = e.Y
        Timer1.Stop()
    End Sub

    Private Sub Label6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        blMove = True
        intPrevX = e.X
        intPrevY = e.Y
        Timer1.Stop()
    End Sub

    Private Sub Label7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        blMove = True
        intPrevX = e.X
        intPrevY = e.Y
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Same offset math as the form's MouseMove. e.X and e.Y are relative to this label, which
    ''' matches the grab point recorded by this label's MouseDown.
    ''' </summary>
    Private Sub lblTime_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTime.MouseMove
        If blMove Then
            Me.Location = New Point(Me.Location.X + e.X - intPrevX, Me.Location.Y + e.Y - intPrevY)
            Refresh()
        End If
    End Sub

    Private Sub lblStart_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblStart.MouseMove
        If blMove Then
            Me.Location = New Point(Me.Location.X + e.X - intPrevX, Me.Location.Y + e.Y - intPrevY)
            Refresh()
        End If
    End Sub

    Private Sub lblHands_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblHands.MouseMove
        If blMove Then
            Me.Location = New Point(Me.Location.X + e.X - intPrevX, Me.Location.Y + e.Y - intPrevY)
            Refresh()
        End If
    End Sub

    Private Sub Label5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label5.MouseMove
        If blMove Then
            Me.Location = New Point(Me.Location.X + e.X - intPrevX, Me.Location.Y + e.Y - intPrevY)
            Refresh()
        End If
    End Sub

    Private Sub Label4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseMove
        If blMove Then
            Me.Location = New Point(Me.Location.X + e.X - intPrevX, Me.Location.Y + e.Y - intPrevY)
            Refresh()
        End If
    End Sub

    Private Sub Label3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label3.MouseMove
        If blMove Then
            Me.Location = New Point(Me.Location.X + e.X - intPrevX, Me.Location.Y + e.Y - intPrevY)
            Refresh()
        End If
    End Sub

    Private Sub Label2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseMove
        If blMove Then
            Me.Location = New Point(Me.Location.X + e.X - intPrevX, Me.Location.Y + e.Y - intPrevY)
            Refresh()
        End If
    End Sub

    Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        If blMove Then
            Me.Location = New Point(Me.Location.X + e.X - intPrevX, Me.Location.Y + e.Y - intPrevY)
            Refresh()
        End If
    End Sub

    Private Sub Label6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If blMove Then
            Me.Location = New Point(Me.Location.X + e.X - intPrevX, Me.Location.Y + e.Y - intPrevY)
            Refresh()
        End If
    End Sub

    Private Sub Label7_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If blMove Then
            Me.Location = New Point(Me.Location.X + e.X - intPrevX, Me.Location.Y + e.Y - intPrevY)
            Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Ends a drag that began on this label, the same way the form's MouseUp does: it clears the
    ''' flag, keeps the window on top and restarts the close countdown.
    ''' </summary>
    Private Sub lblTime_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTime.MouseUp
        blMove = False
        If Not Me.TopMost Then Me.TopMost = True
        Timer1.Start()
    End Sub

    Private Sub lblStart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblStart.MouseUp
        blMove = False
        If Not Me.TopMost Then Me.TopMost = True
        Timer1.Start()
    End Sub

    Private Sub lblHands_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblHands.MouseUp
        blMove = False
        If Not Me.TopMost Then Me.TopMost = True
        Timer1.Start()
    End Sub

    Private Sub Label5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label5.MouseUp
        blMove = False
        If Not Me.TopMost Then Me.TopMost = True
        Timer1.Start()
    End Sub

    Private Sub Label4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseUp
        blMove = False
        If Not Me.TopMost Then Me.TopMost = True
        Timer1.Start()
    End Sub

    Private Sub Label3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label3.MouseUp
        blMove = False
        If Not Me.TopMost Then Me.TopMost = True
        Timer1.Start()
    End Sub

    Private Sub Label2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseUp
        blMove = False
        If Not Me.TopMost Then Me.TopMost = True
        Timer1.Start()
    End Sub

    Private Sub Label1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseUp
        blMove = False
        If Not Me.TopMost Then Me.TopMost = True
        Timer1.Start()
    End Sub

    Private Sub Label6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        blMove = False
        If Not Me.TopMost Then Me.TopMost = True
        Timer1.Start()
    End Sub

    Private Sub Label7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        blMove = False
        If Not Me.TopMost Then Me.TopMost = True
        Timer1.Start()
    End Sub
End Class
End Namespace
