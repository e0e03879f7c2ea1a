Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program through its own Sub Main and reaches the window that its start opens
''' through Invoke, while the program's own message loop runs. Every start runs on one thread,
''' as Mono's Windows Forms posts the scan worker's completion to the first thread that used it.
''' </summary>
Public Class AppRun
    Implements IDisposable

    Public ReadOnly Form As Global.DuplicateFinder.DuplicateFinder
    Private Shared ReadOnly start As New SemaphoreSlim(0)
    Private Shared ReadOnly idle As New SemaphoreSlim(0)
    Private Shared ReadOnly ended As New SemaphoreSlim(0)
    Private Shared ui As Thread

    Private Shared Sub RunStarts()
        Dim main As Reflection.MethodInfo = GetType(Global.DuplicateFinder.DuplicateFinder).Assembly.EntryPoint
        Do
            start.Wait()
            ' The program's message loop goes idle once its window has loaded and is shown.
            Dim shown As EventHandler = Nothing
            shown = Sub(sender, e)
                        RemoveHandler Application.Idle, shown
                        idle.Release()
                    End Sub
            AddHandler Application.Idle, shown
            main.Invoke(Nothing, New Object() {New String() {}})
            ended.Release()
        Loop
    End Sub

    Public Sub New()
        If ui Is Nothing Then
            ui = New Thread(AddressOf RunStarts) With {.IsBackground = True}
            ui.SetApartmentState(ApartmentState.STA)
            ui.Start()
        End If
        start.Release()
        If Not idle.Wait(30000) Then Throw New TimeoutException()
        Form = Application.OpenForms.OfType(Of Global.DuplicateFinder.DuplicateFinder).Single()
    End Sub

    Public Shared ReadOnly ProgramFolder As String = Path.GetDirectoryName(GetType(Global.DuplicateFinder.DuplicateFinder).Assembly.Location)

    ''' <summary>The length of the program's errors.log, 0 while there is none.</summary>
    Public Shared Function ErrorLogLength() As Long
        Dim errors As String = Path.Combine(ProgramFolder, "Logs", "errors.log")
        Return If(File.Exists(errors), New FileInfo(errors).Length, 0)
    End Function

    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit As DateTime = DateTime.Now.AddSeconds(30)
        Do
            Try
                If condition() Then Exit Do
            Catch ex As InvalidOperationException
            End Try
            If DateTime.Now > limit Then Throw New TimeoutException()
            Thread.Sleep(20)
        Loop
    End Sub

    Public Function Run(Of T)(ByVal f As Func(Of T)) As T
        Return CType(Form.Invoke(f), T)
    End Function

    Public Sub Run(ByVal a As Action)
        Form.Invoke(a)
    End Sub

    ''' <summary>A folder of new files, each given as "relative path=content".</summary>
    Public Shared Function MakeTree(ParamArray files() As String) As String
        Dim root As String = Path.Combine(Path.GetTempPath(), "df-" & Guid.NewGuid().ToString("N"))
        For Each entry As String In files
            Dim parts() As String = entry.Split("="c)
            Dim file_name As String = Path.Combine(root, parts(0))
            Directory.CreateDirectory(Path.GetDirectoryName(file_name))
            File.WriteAllText(file_name, parts(1))
        Next
        Directory.CreateDirectory(root)
        Return root
    End Function

    ''' <summary>Mode panel's Next, the folder, Scan, and the wait until the scan has ended.</summary>
    Public Sub Scan(ByVal folder As String, Optional ByVal settings As Action = Nothing)
        Run(Sub()
                Form.btnSwitchToPathSelection.PerformClick()
                If settings IsNot Nothing Then settings()
                Form.txtPath.Text = folder
                Form.btnScan.PerformClick()
            End Sub)
        WaitForScan()
    End Sub

    ''' <summary>Waits until the scan has ended and its worker is free for the next one.</summary>
    Public Sub WaitForScan()
        WaitFor(Function() Run(Function() Form.ExportResultsToolStripMenuItem.Enabled AndAlso Not Form.AnalysisWorker.IsBusy))
    End Sub

    Public Function Rows() As List(Of String)
        Return Run(Function() Form.lb.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(0).Text & "|" & i.SubItems(1).Text).ToList())
    End Function

    Public Function ModeShown() As Boolean
        Return Run(Function() Form.Controls.GetChildIndex(Form.pnlMode) = 0)
    End Function

    ''' <summary>Clicks a button that shows a message box, closes the box and returns its text.</summary>
    Public Function ClickToMessage(ByVal button As Button) As String
        Form.BeginInvoke(New Action(Sub() button.PerformClick()))
        Dim box As Form = Nothing
        WaitFor(Function()
                    box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot Form)
                    Return box IsNot Nothing
                End Function)
        Dim text As String = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
        box.Invoke(New Action(Sub() box.Close()))
        ' Returns once the click's handler has ended.
        Run(Sub() Return)
        Return text
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub() Form.Close())
        ended.Wait(10000)
    End Sub

End Class
