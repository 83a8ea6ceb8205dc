' Shows three clocks side by side: a time fetched from time-b.nist.gov, the time from
' swglobals.GetServerTime, and the machine's own time of day. The button sets the machine clock to
' the fetched time. Load fills and caches the three values, and a one-second timer then advances
' the cached values locally. The inSync flag keeps the timer from touching the boxes while
' SyncToNIST reads and writes them.
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swfrmStandard


Public Class TimeSync
    Inherits swfrmStandard

    Private Shared ReadOnly Epoch As Date = New Date(1900, 1, 1)

    Private _serverTime As Date
    Private _LocalTime As Date
    Private _NistTime As Date

    ''' <summary>
    ''' Ticks since the sync button was last re-enabled. The tick that finds it above 5 re-enables
    ''' the button, and count then restarts at 1.
    ''' </summary>
    Private count As Integer
    Private inSync As Boolean

    Private Sub btnSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSync.Click
        btnSync.Enabled = False
        SyncToNIST()
    End Sub

    Private Sub SyncToNIST()
        inSync = True
        GetTimesOf()
        ' Round-trips the fetched text through HH:mm:ss and assigns it to TimeOfDay, which sets
        ' the system clock's time of day. The second GetTimesOf then refreshes all three boxes.
        TimeOfDay = CType(CType(txtNistTime.Text, Date).ToString("HH:mm:ss"), Date)
        txtLmTime.Text = TimeOfDay.ToString("HH:mm:ss")
        GetTimesOf()
        inSync = False
    End Sub

    Private Sub TimeSync_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        timer1.Interval = 1000
        GetTimesOf()
        _serverTime = CDate(txtDbTime.Text)
        _LocalTime = CDate(txtLmTime.Text)
        _NistTime = CDate(txtNistTime.Text)
        If swglobals.CheckIfSync(TimeSpan.TicksPerSecond, Epoch) = False Then
            txtInfo.ForeColor = Color.Red
            txtInfo.Text = "Time is off by 5 or more seconds. Please synchronize your time with the NIST server time."
        End If
    End Sub

    Public Function GetTimesOf()
        ' UTC minus local time. At UTC-5 it is +5h, so subtracting it turns a fetched 17:00:00
        ' into 12:00:00.
        Dim offset As TimeSpan = Now.ToUniversalTime() - Now.ToLocalTime()
        txtNistTime.Text = swglobals.getTime("time-b.nist.gov", TimeSpan.TicksPerSecond, Epoch).Subtract(offset).ToString("HH:mm:ss")
        txtDbTime.Text = swglobals.GetServerTime()
        txtLmTime.Text = TimeOfDay.ToString("HH:mm:ss")
    End Function

    Private Sub timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer1.Tick
        If inSync = False Then
            ' Cached values move forward one second per tick instead of being fetched again. The
            ' local box reads TimeOfDay directly.
            _serverTime = _serverTime.AddSeconds(1)
            _LocalTime = _LocalTime.AddSeconds(1)
            _NistTime = _NistTime.AddSeconds(1)
            txtDbTime.Text = _serverTime.ToString("HH:mm:ss")
            txtLmTime.Text = TimeOfDay.ToString("HH:mm:ss")
            txtNistTime.Text = _NistTime.ToString("HH:mm:ss")
            If count > 5 Then
                btnSync.Enabled = True
                count = 0
            End If
            count = count + 1
        End If
    End Sub
End Class
