Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's modal windows and reads what it asked of the coredll stand-in.
''' </summary>
Friend Module Ui
    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal oldfd As Integer, ByVal newfd As Integer) As Integer
    Private Declare Function creat Lib "libc" (ByVal path As String, ByVal mode As Integer) As Integer
    Private Declare Function close Lib "libc" (ByVal fd As Integer) As Integer

    Public Const SettingsKey As String = "Software\NorveTec\ReRemind"

    Public Function Settings() As Microsoft.Win32.RegistryKey
        Return Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SettingsKey)
    End Function

    Public Sub ClearSettings()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(SettingsKey, False)
    End Sub

    ''' <summary>
    ''' Runs open, which shows modal windows. Each message box is closed and its caption returned;
    ''' once a window of type T is up, steps runs on it, and the window is closed if steps fails.
    ''' </summary>
    Public Function Drive(Of T As Form)(ByVal open As Action, Optional ByVal steps As Action(Of T) = Nothing) As List(Of String)
        Dim captions As New List(Of String)
        Dim failure As Exception = Nothing
        Using boxes As New Timer With {.Interval = 50}, dialogs As New Timer With {.Interval = 50}
            AddHandler boxes.Tick, Sub()
                                       For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(w) w.GetType.Name = "MessageBoxForm").ToList
                                           captions.Add(box.Text)
                                           box.Close()
                                       Next
                                   End Sub
            AddHandler dialogs.Tick, Sub()
                                         Dim window As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                         If window Is Nothing OrElse Not window.Visible Then Return
                                         dialogs.Stop()
                                         Try
                                             steps(window)
                                         Catch ex As Exception
                                             failure = ex
                                             window.Close()
                                         End Try
                                     End Sub
            boxes.Start()
            If steps IsNot Nothing Then dialogs.Start()
            open()
        End Using
        If failure IsNot Nothing Then Throw New Exception("Steps failed", failure)
        Return captions
    End Function

    ''' <summary>Opens the settings window as the program does, closing any error box.</summary>
    Public Function OpenForm1(Optional ByRef captions As List(Of String) = Nothing) As Form1
        Dim window As Form1 = Nothing
        captions = Drive(Of Form)(Sub() window = New Form1)
        window.Show()
        Return window
    End Function

    ''' <summary>Expands the child of node named name and returns it.</summary>
    Public Function Expand(ByVal node As TreeNode, ByVal name As String) As TreeNode
        Dim child As TreeNode = node.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = name)
        child.Expand()
        Return child
    End Function

    Public Function Names(ByVal node As TreeNode) As String()
        Return node.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(n) n).ToArray
    End Function

    ''' <summary>Runs action and returns the calls that the coredll stand-in printed to stderr.</summary>
    Public Function ServiceCalls(ByVal action As Action) As String()
        Dim log As String = Path.GetTempFileName
        Dim saved As Integer = dup(2)
        Dim fd As Integer = creat(log, &O644)
        dup2(fd, 2)
        close(fd)
        Try
            action()
        Finally
            dup2(saved, 2)
            close(saved)
        End Try
        Dim lines As String() = File.ReadAllLines(log)
        File.Delete(log)
        Return lines.Where(Function(l) l.StartsWith("coredll: ")).Select(Function(l) l.Substring(9)).ToArray
    End Function
End Module
