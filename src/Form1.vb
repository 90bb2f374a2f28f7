''' <summary>
''' Settings form that reads notification options from the registry into its controls when
''' constructed and writes them back when the user saves. LoadRegistry and SaveRegistry use the same
''' value names, so a name changed in one must change in the other. Saving writes the settings,
''' deregisters the running service found by its device prefix, pauses, reactivates the service and
''' closes the form. Cancelling closes without writing anything.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Native service-manager calls from Coredll; only the save handler uses them, to stop and
    ''' restart the service.
    ''' </summary>
    Declare Function ActivateService Lib "Coredll" (ByVal lpszDevKey As String, ByVal dwClientInfo As Integer) As IntPtr
    Declare Function DeregisterService Lib "Coredll" (ByVal hDevice As IntPtr) As Boolean
    ''' <summary>
    ''' The DLL name is marshalled as an ANSI string; the save handler passes Nothing for it and 0
    ''' for the buffer.
    ''' </summary>
    Declare Function GetServiceHandle Lib "Coredll" (ByVal szPrefix As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal szDllName As String, ByVal pdwDllBuf As Integer) As IntPtr

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = "ReRemind配置V4"
        LabelTop.Text = "ReRemind(Kestrel汉化)" & vbCrLf & "Copyright 2009, Example Works"

        'Add any initialization after the InitializeComponent() call.
        LoadRegistry()

    End Sub

    ''' <summary>
    ''' One Try covers every read, so the first exception skips the reads after it and those
    ''' controls keep their designer values. Assigning a stored number outside a NumericUpDown's
    ''' Minimum and Maximum also throws here.
    ''' </summary>
    Private Sub LoadRegistry()
        Try

            NumericUpDownInterval.Value = Registry.GetRegValueInt("NotifyInterval", 15)
            CheckBoxUseDontNotifyDuring.Checked = Registry.GetRegValueBool("UseInactiveTime", False)
            NumericUpDownStart.Value = Registry.GetRegValueInt("HourInactiveStart", 0)
            NumericUpDownEnd.Value = Registry.GetRegValueInt("HourInactiveEnd", 0)
            CheckBoxNotifyReminder.Checked = Registry.GetRegValueBool("NotifyReminder", True)
            CheckBoxNotifyMissedCalls.Checked = Registry.GetRegValueBool("NotifyMissedCall", True)
            CheckBoxNotifyVoiceMail.Checked = Registry.GetRegValueBool("NotifyVoiceMail", True)
            CheckBoxNotifySMS.Checked = Registry.GetRegValueBool("NotifySMS", True)
            CheckBoxNotifyEmail.Checked = Registry.GetRegValueBool("NotifyEmail", True)
            CheckBoxNotifyWhileAwake.Checked = Registry.GetRegValueBool("NotifyWhileOn", False)
            CheckBoxWakeUp.Checked = Registry.GetRegValueBool("PowerOnBeforePlay", False)
            TextBoxSound.Text = Registry.GetRegValueString("SoundFile", "\Program Files\ReRemind\crystal.wav")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' A failure part way through leaves earlier values written and later ones unwritten. The error
    ''' is shown rather than rethrown, so the caller cannot tell that the save failed.
    ''' </summary>
    Private Sub SaveRegistry()
        Try

            Registry.SetRegValueInt("NotifyInterval", NumericUpDownInterval.Value)
            Registry.SetRegValueBool("UseInactiveTime", CheckBoxUseDontNotifyDuring.Checked)
            Registry.SetRegValueInt("HourInactiveStart", NumericUpDownStart.Value)
            Registry.SetRegValueInt("HourInactiveEnd", NumericUpDownEnd.Value)
            Registry.SetRegValueBool("NotifyReminder", CheckBoxNotifyReminder.Checked)
            Registry.SetRegValueBool("NotifyMissedCall", CheckBoxNotifyMissedCalls.Checked)
            Registry.SetRegValueBool("NotifyVoiceMail", CheckBoxNotifyVoiceMail.Checked)
            Registry.SetRegValueBool("NotifySMS", CheckBoxNotifySMS.Checked)
            Registry.SetRegValueBool("NotifyEmail", CheckBoxNotifyEmail.Checked)
            Registry.SetRegValueBool("NotifyWhileOn", CheckBoxNotifyWhileAwake.Checked)
            Registry.SetRegValueBool("PowerOnBeforePlay", CheckBoxWakeUp.Checked)
            Registry.SetRegValueString("SoundFile", TextBoxSound.Text)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub ButtonChooseSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonChooseSound.Click
        ' The dialog is disposed on exit. The text box changes only when the user confirms with
        ' OK.
        Using sf As New SelectFile("*.WAV")

            If sf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                TextBoxSound.Text = sf.FileName
            End If
        End Using
    End Sub

    Private Sub MenuItemSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSave.Click
        SaveRegistry()

        ' SaveRegistry does not report failure, so the restart below runs even when saving failed.
        ' A handle of -1 means no running instance was found, and deregistration is then skipped.
        Dim hDev As IntPtr = GetServiceHandle("RER0:", Nothing, 0)
        If hDev.ToInt32 <> -1 Then DeregisterService(hDev)
        Threading.Thread.Sleep(100)
        ' The returned handle is not checked, so a failed activation goes unreported.
        ActivateService("ReRemindSvc", 0)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Edits made on the form are discarded because nothing is written.
    ''' </summary>
    Private Sub MenuItemCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemCancel.Click
        Me.Close()
    End Sub

End Class
