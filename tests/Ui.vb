Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the tests' steps on one UI thread (the program's default form instances belong to the
''' thread that made them), starts the program once, and answers its modal boxes as a user would.
''' </summary>
Friend Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private _thread As Thread
    Private ReadOnly Replies As New Queue(Of Action(Of Form))
    Private ReadOnly Handled As New HashSet(Of Form)
    ''' <summary>The text of every modal box answered so far, in order.</summary>
    Friend ReadOnly Shown As New List(Of String)

    Friend Sub Run(ByVal steps As Action)
        SyncLock Work
            If _thread Is Nothing Then
                _thread = New Thread(AddressOf Pump) With {.IsBackground = True}
                _thread.SetApartmentState(ApartmentState.STA)
                _thread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             steps()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("UI steps")
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub Pump()
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, AddressOf AnswerBoxes
        t.Start()
        For Each steps As Action In Work.GetConsumingEnumerable
            Shown.Clear() : Replies.Clear()
            steps()
        Next
    End Sub

    ''' <summary>The next modal box gets this answer; one with no answer queued is cancelled.</summary>
    Friend Sub Answer(ByVal reply As Action(Of Form))
        Replies.Enqueue(reply)
    End Sub

    Friend Sub Answer(ByVal result As DialogResult)
        Answer(Sub(f) f.DialogResult = result)
    End Sub

    ''' <summary>Types text into an input box and presses OK.</summary>
    Friend Sub Type(ByVal text As String)
        Answer(Sub(f)
                   f.Controls.OfType(Of TextBox).First.Text = text
                   f.DialogResult = DialogResult.OK
               End Sub)
    End Sub

    ''' <summary>Picks a folder in the folder dialog and presses OK.</summary>
    Friend Sub Pick(ByVal folder As String)
        Answer(Sub(f)
                   DirectCast(f.GetType.GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), FolderBrowserDialog).SelectedPath = folder
                   f.DialogResult = DialogResult.OK
               End Sub)
    End Sub

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Modal OrElse Not f.Visible OrElse Not Handled.Add(f) Then Continue For
            Dim text As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim label As Label = f.Controls.OfType(Of Label).FirstOrDefault
            Shown.Add(If(text IsNot Nothing, CStr(text.GetValue(f)), If(label IsNot Nothing AndAlso label.Text.Length > 0, label.Text, f.Text)))
            Dim reply As Action(Of Form) = If(Replies.Count > 0, Replies.Dequeue(), Sub(box) box.DialogResult = DialogResult.Cancel)
            ' Run from the box's own loop, so that a box the reply opens is answered too.
            Dim target As Form = f
            Dim closed As FormClosedEventHandler = Nothing
            closed = Sub(s, ev)
                         Handled.Remove(target)
                         RemoveHandler target.FormClosed, closed
                     End Sub
            AddHandler f.FormClosed, closed
            f.BeginInvoke(New MethodInvoker(Sub() reply(target)))
        Next
    End Sub

    ''' <summary>The addresses and paths the explorer stand-in was asked to open since the last call, sorted.</summary>
    Friend Function Opened(ByVal count As Integer) As String()
        Dim log As String = Environment.GetEnvironmentVariable("EXPLORER_LOG")
        Dim lines As String() = {}
        For i As Integer = 1 To 100
            If File.Exists(log) Then lines = File.ReadAllLines(log)
            If lines.Length >= count Then Exit For
            Thread.Sleep(50)
        Next
        File.Delete(log)
        Array.Sort(lines)
        Return lines
    End Function

    ''' <summary>Waits while the program's own boxes and dialogs are answered.</summary>
    Friend Sub Settle()
        For i As Integer = 1 To 10
            Application.DoEvents()
            Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>The program's Main window, started as the program starts it the first time it is needed.</summary>
    Friend ReadOnly Property Main As Main
        Get
            Dim m As Main = My.MyProject.Forms.Main
            If m.Visible Then Return m
            Environment.SetEnvironmentVariable("EXPLORER_LOG", Path.Combine(Path.GetTempPath, "1tp-explorer-" & Process.GetCurrentProcess.Id & ".log"))
            Dim splash As Splash = My.MyProject.Forms.Splash
            Startup()
            m.Show()
            Application.DoEvents()
            Return m
        End Get
    End Property

    ''' <summary>Raises the application's Startup event, as a start does.</summary>
    Friend Sub Startup()
        GetType(ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnStartup", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(New My.MyApplication, {New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({}))})
    End Sub

    ''' <summary>Main with nothing checked: each checked node is unticked and rows left by gone items dropped.</summary>
    Friend Function Fresh() As Main
        Dim m As Main = Main
        For Each row As Object In m.lbCRS.Items.Cast(Of Object).Skip(1).ToList
            Dim found As TreeNode() = m.tv.Nodes.Find(If(GetResFullPath(row.ToString), String.Empty).Trim, True)
            If found.Length > 0 Then found(0).Checked = False
        Next
        While m.lbCRS.Items.Count > 1
            m.lbCRS.Items.RemoveAt(1)
        End While
        m.lbCRS.Tag = Nothing
        Shown.Clear()
        Return m
    End Function

    ''' <summary>
    ''' A new folder of the test's own in /tmp, with the given files (name, text): the folder is listed
    ''' at level 2 with its size, what it holds at level 3 under the trial limit.
    ''' </summary>
    Friend Function Folder(ByVal name As String, ByVal ParamArray files As String()) As String
        Dim dir As String = "/tmp/1tp-test-" & name
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        For i As Integer = 0 To files.Length - 2 Step 2
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(dir, files(i))))
            File.WriteAllText(Path.Combine(dir, files(i)), files(i + 1))
        Next
        Return dir
    End Function

    ''' <summary>Clicks a toolbar, menu or drop-down item as the mouse does.</summary>
    Friend Sub Click(ByVal item As ToolStripItem)
        If item.OwnerItem IsNot Nothing Then
            item.PerformClick()
        Else
            item.Owner.GetType.GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(item.Owner, {New ToolStripItemClickedEventArgs(item)})
        End If
    End Sub

    ''' <summary>Presses and releases a key (with modifiers) on the Main window.</summary>
    Friend Sub Press(ByVal keys As Keys)
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, {New KeyEventArgs(keys)})
    End Sub

    ''' <summary>The tree node of a path, listing each folder on the way as a click on it does.</summary>
    Friend Function Node(ByVal path As String) As TreeNode
        Dim tv As TreeView = Main.tv
        Dim n As TreeNode = tv.Nodes(0)
        Dim parts As String() = path.Trim("/"c).Split("/"c)
        Dim sofar As String = String.Empty
        For Each p As String In parts
            sofar &= "/" & p
            tv.SelectedNode = n
            Dim found As TreeNode() = n.Nodes.Find(sofar, False)
            If found.Length = 0 Then
                ' Made after the folder was listed: reload it (F5).
                Click(Main.tsmiReloadSel)
                found = n.Nodes.Find(sofar, False)
            End If
            n = found(0)
        Next
        tv.SelectedNode = n
        Return n
    End Function
End Module
