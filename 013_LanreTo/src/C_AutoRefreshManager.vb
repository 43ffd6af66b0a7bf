' Drives a timed refresh on a bar button. A refresh timer raises OnRefreshData every
' IntervalSeconds, and a one-second countdown timer rewrites the button caption with the time left
' as mm:ss. The constructor fixes the interval and wires both tick handlers only when auto refresh
' is enabled. Start and Restart run the timers only while the button is enabled and always
' visible; otherwise they put back the original caption. NotifyManualRefresh restarts the cycle so
' the countdown begins again after a reload the user started.
Imports DevExpress.XtraBars
Imports CalbeTra
Imports LanviVo
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Imports DevExpress.XtraGrid.Views.Grid

Public Class C_AutoRefreshManager
    Implements IDisposable

    Public Event OnRefreshData As OnRefreshDataEventHandler
    Public Delegate Sub OnRefreshDataEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    Public Property IsEnabled As Boolean
    Public Property IntervalSeconds As Integer

    ''' <summary>
    ''' Windows Forms timers tick on the UI thread, so the handlers can change the caption and raise
    ''' the event without marshalling.
    ''' </summary>
    Private ReadOnly _refreshTimer As New System.Windows.Forms.Timer
    Private ReadOnly _countdownTimer As New System.Windows.Forms.Timer
    Private ReadOnly _button As BarButtonItem
    ''' <summary>
    ''' Captured once here so that UpdateCaption(False) can remove the countdown suffix by restoring
    ''' this text.
    ''' </summary>
    Private ReadOnly _originalCaption As String
    Private _secondsRemaining As Integer
    Private _isRunning As Boolean
    Private _disposed As Boolean

    Public Sub Dispose() Implements IDisposable.Dispose
        If _disposed Then Return
        StopInternal()
        _refreshTimer.Dispose()
        _countdownTimer.Dispose()
        _disposed = True
    End Sub

    Public Sub New(pButton As BarButtonItem, pIisEnabled As Boolean, pIntervalSecond As Integer)
        If pButton Is Nothing Then
            Throw New ArgumentNullException("pButton")
        End If

        _button = pButton
        _originalCaption = pButton.Caption
        IsEnabled = pIisEnabled
        IntervalSeconds = pIntervalSecond
        ' An interval of 0 turns auto refresh off whatever pIisEnabled says, and then no tick
        ' handlers are attached.
        If pIntervalSecond = 0 Then
            IsEnabled = False
        End If
        If IsEnabled Then
            ' Enabled intervals below 30 are raised, so 10 or a negative value becomes 30 seconds.
            If pIntervalSecond < 30 Then
                pIntervalSecond = 30 '30s min
                IntervalSeconds = pIntervalSecond
            End If
            AddHandler _refreshTimer.Tick, AddressOf OnRefreshTick

            AddHandler _countdownTimer.Tick, AddressOf OnCountdownTick
            _countdownTimer.Interval = 1000
        End If
    End Sub

    Public Sub Start()
        ' Any visibility other than Always counts as hidden, so the timers stay off and the plain
        ' caption is shown.
        If _button.Enabled AndAlso _button.Visibility = BarItemVisibility.Always Then
            If Not IsEnabled Then
                UpdateCaption(False)
                Return
            End If
            StartInternal()
        Else
            UpdateCaption(False)
        End If
    End Sub

    Public Sub [Stop]()
        StopInternal()
        UpdateCaption(False)
    End Sub

    Public Sub Restart()
        StopInternal()
        If _button.Enabled AndAlso _button.Visibility = BarItemVisibility.Always Then
            If IsEnabled Then
                StartInternal()
            Else
                UpdateCaption(False)
            End If
        Else
            UpdateCaption(False)
        End If
    End Sub

    Public Sub NotifyManualRefresh()
        Me.Restart()
    End Sub

    ''' <summary>
    ''' Resets the countdown to the full interval and starts both timers together; the refresh timer
    ''' takes milliseconds, so 90 s becomes 90000.
    ''' </summary>
    Private Sub StartInternal()
        _secondsRemaining = IntervalSeconds
        _refreshTimer.Interval = IntervalSeconds * 1000
        _refreshTimer.Start()
        _countdownTimer.Start()
        _isRunning = True
        UpdateCaption(True)
    End Sub

    Private Sub StopInternal()
        _refreshTimer.Stop()
        _countdownTimer.Stop()
        _isRunning = False
    End Sub

    Private Sub OnRefreshTick(ByVal sender As Object, ByVal e As EventArgs)
        ' The countdown is reset before the event is raised, so the caption already shows the full
        ' interval while subscribers reload.
        _secondsRemaining = IntervalSeconds
        UpdateCaption(True)
        RaiseEvent OnRefreshData(Me, EventArgs.Empty)
    End Sub
    Private Sub OnCountdownTick(ByVal sender As Object, ByVal e As EventArgs)
        ' Clamped at zero because the two timers are not synchronised and the countdown can reach
        ' 0 before the refresh tick fires.
        If _secondsRemaining > 0 Then _secondsRemaining -= 1
        UpdateCaption(True)
    End Sub

    Private Sub UpdateCaption(active As Boolean)
        If _button Is Nothing Then Return
        If active Then
            ' Splits the seconds left into minutes and seconds; 125 s gives 2 and 5 and shows "(in
            ' 02:05)" on a second line under the original caption.
            Dim mm As Integer = _secondsRemaining \ 60
            Dim ss As Integer = _secondsRemaining Mod 60
            _button.Caption = String.Format("{0}{1}(in {2:D2}:{3:D2})", _originalCaption, ControlChars.NewLine, mm, ss)
        Else
            _button.Caption = _originalCaption
        End If
    End Sub
End Class
