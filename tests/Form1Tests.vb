Imports System.IO

Public Class Form1Tests

    ''' <summary>Clicks Save, which must show no error box, and returns the service calls it made.</summary>
    Private Function Save(ByVal window As Form1) As String()
        ' captions stays Nothing until the click runs; Drive closes every message box and returns
        ' its caption, so the empty check after the call proves Save raised no box.
        Dim captions As List(Of String) = Nothing
        ' Assigning to the function name sets the return value while still letting the assertion
        ' below run; ServiceCalls collects what the click wrote to stderr.
        Save = ServiceCalls(Sub() captions = Drive(Of Form)(Sub() window.MenuItemSave.PerformClick()))
        Assert.Empty(captions)
    End Function

    ''' <summary>The values that the window shows, in LoadRegistry's order.</summary>
    Private Function Shown(ByVal window As Form1) As Object()
        ' The order must match the expected arrays in the tests below; NumericUpDown.Value is
        ' Decimal, which is why those arrays use literals such as 30D.
        Return {window.NumericUpDownInterval.Value, window.CheckBoxUseDontNotifyDuring.Checked, window.NumericUpDownStart.Value,
                window.NumericUpDownEnd.Value, window.CheckBoxNotifyReminder.Checked, window.CheckBoxNotifyMissedCalls.Checked,
                window.CheckBoxNotifyVoiceMail.Checked, window.CheckBoxNotifySMS.Checked, window.CheckBoxNotifyEmail.Checked,
                window.CheckBoxNotifyWhileAwake.Checked, window.CheckBoxWakeUp.Checked, window.TextBoxSound.Text}
    End Function

    <Fact>
    Public Sub StartShowsEachStoredSetting()
        ' Deleting the whole key means no stored value from an earlier test can leak in; the tests
        ' share this key, so test parallelization is turned off for the assembly.
        ClearSettings()
        Dim key = Settings()
        key.SetValue("NotifyInterval", 30)
        key.SetValue("UseInactiveTime", 1)
        key.SetValue("HourInactiveStart", 22)
        key.SetValue("HourInactiveEnd", 7)
        key.SetValue("NotifyReminder", 0)
        key.SetValue("NotifyMissedCall", 1)
        key.SetValue("NotifyVoiceMail", 0)
        key.SetValue("NotifySMS", 1)
        key.SetValue("NotifyEmail", 0)
        key.SetValue("NotifyWhileOn", 1)
        key.SetValue("PowerOnBeforePlay", 1)
        ' Each stored value differs from its default (interval 30 against 15, reminder 0 against
        ' 1), so each shown value proves it was read rather than defaulted.
        key.SetValue("SoundFile", "\snd\ring.WAV")

        Using window = OpenForm1()
            Assert.Equal(New Object() {30D, True, 22D, 7D, False, True, False, True, False, True, True, "\snd\ring.WAV"}, Shown(window))
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartWritesEachDefaultBack()
        ClearSettings()
        Using window = OpenForm1()
            Assert.Equal(New Object() {15D, False, 0D, 0D, True, True, True, True, True, False, False, "\Program Files\ReRemind\crystal.wav"}, Shown(window))
        End Using
        Dim key = Settings()
        ' Joining name and value as text lets integers and strings be compared in one sorted
        ' array; a number stored as 15 renders as "15".
        Dim stored = key.GetValueNames.OrderBy(Function(n) n).Select(Function(n) n & "=" & key.GetValue(n).ToString)
        Assert.Equal({"HourInactiveEnd=0", "HourInactiveStart=0", "NotifyEmail=1", "NotifyInterval=15", "NotifyMissedCall=1",
                      "NotifyReminder=1", "NotifySMS=1", "NotifyVoiceMail=1", "NotifyWhileOn=0", "PowerOnBeforePlay=0",
                      "SoundFile=\Program Files\ReRemind\crystal.wav", "UseInactiveTime=0"}, stored)
    End Sub

    <Fact>
    Public Sub StoredValueOutOfRangeShowsErrorAndStopsLoading()
        ClearSettings()
        Settings().SetValue("NotifyInterval", 30)
        ' A start hour of 30 makes loading stop with one error box: the interval read before it
        ' shows 30, while the start hour, reminder and sound fields keep their form defaults
        ' instead of the stored "\a.WAV".
        Settings().SetValue("HourInactiveStart", 30)
        Settings().SetValue("SoundFile", "\a.WAV")
        Dim captions As List(Of String) = Nothing
        Using window = OpenForm1(captions)
            Assert.Equal({"错误"}, captions)
            Assert.Equal(30D, window.NumericUpDownInterval.Value)
            Assert.Equal(0D, window.NumericUpDownStart.Value)
            Assert.False(window.CheckBoxNotifyReminder.Checked)
            Assert.Equal("", window.TextBoxSound.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CancelClosesAndWritesNothing()
        ClearSettings()
        ' No Using block, because Cancel is expected to dispose the window itself, which
        ' IsDisposed checks.
        Dim window = OpenForm1()
        window.CheckBoxNotifySMS.Checked = False
        window.TextBoxSound.Text = "\other.WAV"
        window.MenuItemCancel.PerformClick()
        Assert.True(window.IsDisposed)
        ' Opening on an empty key wrote the defaults back, so after Cancel the stored SMS flag is
        ' still 1 and the sound file is still the default.
        Assert.Equal(1, Settings().GetValue("NotifySMS"))
        Assert.Equal("\Program Files\ReRemind\crystal.wav", Settings().GetValue("SoundFile"))
    End Sub

    <Fact>
    Public Sub SaveWritesEachSettingRestartsTheServiceAndCloses()
        ClearSettings()
        ' Removing the file named by COREDLL_STATE clears what earlier Saves recorded, so only the
        ' second Save below reports DeregisterService(1).
        File.Delete(Environment.GetEnvironmentVariable("COREDLL_STATE"))
        Dim window = OpenForm1()
        window.NumericUpDownInterval.Value = 45
        window.CheckBoxUseDontNotifyDuring.Checked = True
        window.NumericUpDownStart.Value = 23
        window.NumericUpDownEnd.Value = 6
        window.CheckBoxNotifyReminder.Checked = False
        window.CheckBoxNotifyVoiceMail.Checked = False
        window.CheckBoxNotifyEmail.Checked = False
        window.CheckBoxNotifyWhileAwake.Checked = True
        window.CheckBoxWakeUp.Checked = True
        window.TextBoxSound.Text = "\snd\ring.WAV"

        Assert.Equal({"GetServiceHandle(""RER0:"", NULL, 0)", "ActivateService(""ReRemindSvc"", 0)"},
                     Save(window))
        Assert.True(window.IsDisposed)

        ' Reopening proves that every edited value was stored, and this Save now runs with the
        ' service already activated once.
        window = OpenForm1()
        Assert.Equal(New Object() {45D, True, 23D, 6D, False, True, False, True, False, True, True, "\snd\ring.WAV"}, Shown(window))

        Assert.Equal({"GetServiceHandle(""RER0:"", NULL, 0)", "DeregisterService(1)", "ActivateService(""ReRemindSvc"", 0)"},
                     Save(window))
        Assert.True(window.IsDisposed)
    End Sub

End Class
