Namespace PsHndWtchr
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPanel1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.MiddlePanel = New System.Windows.Forms.Panel()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.GroupLabel = New System.Windows.Forms.Label()
        Me.PlateLabel = New System.Windows.Forms.Label()
        Me.StraightLabel = New System.Windows.Forms.Label()
        Me.ColorLabel = New System.Windows.Forms.Label()
        Me.HandLabel = New System.Windows.Forms.Label()
        Me.PotLabel = New System.Windows.Forms.Label()
        Me.BetLabel = New System.Windows.Forms.Label()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.OddsCalcLabel = New System.Windows.Forms.Label()
        Me.OddsPercentLabel = New System.Windows.Forms.Label()
        Me.DelayLabel = New System.Windows.Forms.Label()
        Me.Card1Picture = New System.Windows.Forms.PictureBox()
        Me.Card2Picture = New System.Windows.Forms.PictureBox()
        Me.DelayTimer = New System.Timers.Timer()
        Me.PositionTimer = New System.Timers.Timer()
        Me.SoundTimer = New System.Timers.Timer()
        Me.PotTimer = New System.Timers.Timer()
        Me.GroupCardsWorker = New System.ComponentModel.BackgroundWorker()
        Me.SoundWorker = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        Me.TopPanel.Location = New System.Drawing.Point(35, 0)
        Me.TopPanel.Size = New System.Drawing.Size(218, 17)
        Me.TopPanel.Name = "TopPanel"
        Me.SidePanel.Location = New System.Drawing.Point(35, 16)
        Me.SidePanel.Size = New System.Drawing.Size(218, 17)
        Me.SidePanel.Name = "SidePanel"
        Me.MiddlePanel.Location = New System.Drawing.Point(35, 32)
        Me.MiddlePanel.Size = New System.Drawing.Size(218, 17)
        Me.MiddlePanel.Name = "MiddlePanel"
        Me.BottomPanel.Location = New System.Drawing.Point(35, 48)
        Me.BottomPanel.Size = New System.Drawing.Size(218, 17)
        Me.BottomPanel.Name = "BottomPanel"
        Me.Card1Picture.Location = New System.Drawing.Point(-1, -2)
        Me.Card1Picture.Size = New System.Drawing.Size(35, 20)
        Me.Card1Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Card1Picture.Name = "Card1Picture"
        Me.TopPanel.Controls.Add(Me.Card1Picture)
        Me.Card2Picture.Location = New System.Drawing.Point(34, -3)
        Me.Card2Picture.Size = New System.Drawing.Size(35, 20)
        Me.Card2Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Card2Picture.Name = "Card2Picture"
        Me.TopPanel.Controls.Add(Me.Card2Picture)
        Me.GroupLabel.Location = New System.Drawing.Point(68, -3)
        Me.GroupLabel.Size = New System.Drawing.Size(27, 19)
        Me.GroupLabel.BackColor = System.Drawing.Color.LightCyan
        Me.GroupLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GroupLabel.Name = "GroupLabel"
        Me.TopPanel.Controls.Add(Me.GroupLabel)
        Me.PlateLabel.Location = New System.Drawing.Point(93, -3)
        Me.PlateLabel.Size = New System.Drawing.Size(37, 19)
        Me.PlateLabel.BackColor = System.Drawing.Color.LightCyan
        Me.PlateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PlateLabel.Name = "PlateLabel"
        Me.TopPanel.Controls.Add(Me.PlateLabel)
        Me.StraightLabel.Location = New System.Drawing.Point(128, -3)
        Me.StraightLabel.Size = New System.Drawing.Size(45, 19)
        Me.StraightLabel.BackColor = System.Drawing.Color.LightCyan
        Me.StraightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.StraightLabel.Name = "StraightLabel"
        Me.TopPanel.Controls.Add(Me.StraightLabel)
        Me.ColorLabel.Location = New System.Drawing.Point(172, -3)
        Me.ColorLabel.Size = New System.Drawing.Size(45, 19)
        Me.ColorLabel.BackColor = System.Drawing.Color.LightCyan
        Me.ColorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ColorLabel.Name = "ColorLabel"
        Me.TopPanel.Controls.Add(Me.ColorLabel)
        Me.HandLabel.Location = New System.Drawing.Point(-1, -3)
        Me.HandLabel.Size = New System.Drawing.Size(224, 19)
        Me.HandLabel.BackColor = System.Drawing.Color.LightCyan
        Me.HandLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HandLabel.Name = "HandLabel"
        Me.SidePanel.Controls.Add(Me.HandLabel)
        Me.PotLabel.Location = New System.Drawing.Point(-1, -3)
        Me.PotLabel.Size = New System.Drawing.Size(81, 19)
        Me.PotLabel.BackColor = System.Drawing.Color.LightCyan
        Me.PotLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PotLabel.Name = "PotLabel"
        Me.MiddlePanel.Controls.Add(Me.PotLabel)
        Me.BetLabel.Location = New System.Drawing.Point(79, -3)
        Me.BetLabel.Size = New System.Drawing.Size(77, 19)
        Me.BetLabel.BackColor = System.Drawing.Color.LightCyan
        Me.BetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BetLabel.Name = "BetLabel"
        Me.MiddlePanel.Controls.Add(Me.BetLabel)
        Me.PercentLabel.Location = New System.Drawing.Point(155, -3)
        Me.PercentLabel.Size = New System.Drawing.Size(62, 19)
        Me.PercentLabel.BackColor = System.Drawing.Color.LightCyan
        Me.PercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PercentLabel.Name = "PercentLabel"
        Me.MiddlePanel.Controls.Add(Me.PercentLabel)
        Me.OddsCalcLabel.Location = New System.Drawing.Point(-1, -3)
        Me.OddsCalcLabel.Size = New System.Drawing.Size(160, 19)
        Me.OddsCalcLabel.BackColor = System.Drawing.Color.LightCyan
        Me.OddsCalcLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OddsCalcLabel.Name = "OddsCalcLabel"
        Me.BottomPanel.Controls.Add(Me.OddsCalcLabel)
        Me.OddsPercentLabel.Location = New System.Drawing.Point(155, -3)
        Me.OddsPercentLabel.Size = New System.Drawing.Size(62, 19)
        Me.OddsPercentLabel.BackColor = System.Drawing.Color.LightCyan
        Me.OddsPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OddsPercentLabel.Name = "OddsPercentLabel"
        Me.BottomPanel.Controls.Add(Me.OddsPercentLabel)
        Me.DelayLabel.Location = New System.Drawing.Point(0, 0)
        Me.DelayLabel.Size = New System.Drawing.Size(35, 33)
        Me.DelayLabel.BackColor = System.Drawing.Color.LightCyan
        Me.DelayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DelayLabel.Name = "DelayLabel"
        Me.Controls.Add(Me.DelayLabel)
        Me.DelayTimer.Interval = 1000.0R
        Me.DelayTimer.SynchronizingObject = Me
        Me.components.Add(Me.DelayTimer)
        AddHandler Me.DelayTimer.Elapsed, AddressOf OnTimerTick
        Me.PositionTimer.Interval = 250.0R
        Me.PositionTimer.SynchronizingObject = Me
        Me.components.Add(Me.PositionTimer)
        AddHandler Me.PositionTimer.Elapsed, AddressOf OnPositionElapsed
        Me.SoundTimer.Interval = 500.0R
        Me.SoundTimer.SynchronizingObject = Me
        Me.components.Add(Me.SoundTimer)
        AddHandler Me.SoundTimer.Elapsed, AddressOf OnSoundElapsed
        Me.PotTimer.Interval = 2000.0R
        Me.PotTimer.SynchronizingObject = Me
        Me.components.Add(Me.PotTimer)
        AddHandler Me.PotTimer.Elapsed, AddressOf OnRefreshElapsed
        AddHandler Me.GroupCardsWorker.DoWork, AddressOf BuildResult
        AddHandler Me.GroupCardsWorker.RunWorkerCompleted, AddressOf ShowResult
        AddHandler Me.SoundWorker.DoWork, AddressOf RunPlaybackWork
        Me.ClientSize = New System.Drawing.Size(253, 65)
        Me.Controls.Add(Me.TopPanel)
        Me.Controls.Add(Me.SidePanel)
        Me.Controls.Add(Me.MiddlePanel)
        Me.Controls.Add(Me.BottomPanel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmPanel1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Private TopPanel As System.Windows.Forms.Panel
    Private SidePanel As System.Windows.Forms.Panel
    Private MiddlePanel As System.Windows.Forms.Panel
    Private BottomPanel As System.Windows.Forms.Panel
    Private GroupLabel As System.Windows.Forms.Label
    Private PlateLabel As System.Windows.Forms.Label
    Private StraightLabel As System.Windows.Forms.Label
    Private ColorLabel As System.Windows.Forms.Label
    Private HandLabel As System.Windows.Forms.Label
    Private PotLabel As System.Windows.Forms.Label
    Private BetLabel As System.Windows.Forms.Label
    Private PercentLabel As System.Windows.Forms.Label
    Private OddsCalcLabel As System.Windows.Forms.Label
    Private OddsPercentLabel As System.Windows.Forms.Label
    Private DelayLabel As System.Windows.Forms.Label
    Private Card1Picture As System.Windows.Forms.PictureBox
    Private Card2Picture As System.Windows.Forms.PictureBox
    Private DelayTimer As System.Timers.Timer
    Private PositionTimer As System.Timers.Timer
    Private SoundTimer As System.Timers.Timer
    Private PotTimer As System.Timers.Timer
    Private GroupCardsWorker As System.ComponentModel.BackgroundWorker
    Private SoundWorker As System.ComponentModel.BackgroundWorker

    Private Function GetTopPanel() As System.Windows.Forms.Panel
        Return TopPanel
    End Function
    Private Function GetSidePanel() As System.Windows.Forms.Panel
        Return SidePanel
    End Function
    Private Function GetMiddlePanel() As System.Windows.Forms.Panel
        Return MiddlePanel
    End Function
    Private Function GetBottomPanel() As System.Windows.Forms.Panel
        Return BottomPanel
    End Function
    Private Function GetGroupLabel() As System.Windows.Forms.Label
        Return GroupLabel
    End Function
    Private Function GetPlateLabel() As System.Windows.Forms.Label
        Return PlateLabel
    End Function
    Private Function GetStraightLabel() As System.Windows.Forms.Label
        Return StraightLabel
    End Function
    Private Function GetColorLabel() As System.Windows.Forms.Label
        Return ColorLabel
    End Function
    Private Function GetHandLabel() As System.Windows.Forms.Label
        Return HandLabel
    End Function
    Private Function GetPotLabel() As System.Windows.Forms.Label
        Return PotLabel
    End Function
    Private Function GetBetLabel() As System.Windows.Forms.Label
        Return BetLabel
    End Function
    Private Function GetPercentLabel() As System.Windows.Forms.Label
        Return PercentLabel
    End Function
    Private Function GetOddsCalcLabel() As System.Windows.Forms.Label
        Return OddsCalcLabel
    End Function
    Private Function GetOddsPercentLabel() As System.Windows.Forms.Label
        Return OddsPercentLabel
    End Function
    Private Function GetDelayLabel() As System.Windows.Forms.Label
        Return DelayLabel
    End Function
    Private Function GetCard1Picture() As System.Windows.Forms.PictureBox
        Return Card1Picture
    End Function
    Private Function GetCard2Picture() As System.Windows.Forms.PictureBox
        Return Card2Picture
    End Function
    Private Function GetDelayTimer() As System.Timers.Timer
        Return DelayTimer
    End Function
    Private Function GetPositionTimer() As System.Timers.Timer
        Return PositionTimer
    End Function
    Private Function GetSoundTimer() As System.Timers.Timer
        Return SoundTimer
    End Function
    Private Function GetPotTimer() As System.Timers.Timer
        Return PotTimer
    End Function
    Private Function GetGroupCardsWorker() As System.ComponentModel.BackgroundWorker
        Return GroupCardsWorker
    End Function
    Private Function GetSoundWorker() As System.ComponentModel.BackgroundWorker
        Return SoundWorker
    End Function
End Class
End Namespace
