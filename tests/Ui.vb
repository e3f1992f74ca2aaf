Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's own forms for the tests: all on one thread, as Windows Forms wants, with
''' steps that act on the dialogs while the code under test waits in them.
''' </summary>
Module Ui
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private Worker As Threading.Thread
    Private ReadOnly Steps As New List(Of Func(Of Boolean))
    Public ReadOnly Captions As New List(Of String)

    Public ReadOnly AppPath As String = IO.Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath)

    Friend ReadOnly Property Forms As Global.DeviceApplication1.My.MyProject.MyForms
        Get
            Return Global.DeviceApplication1.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Runs body on the forms' thread and rethrows what it throws.</summary>
    Sub Run(ByVal body As Action)
        If Worker Is Nothing Then
            Worker = New Threading.Thread(
                Sub()
                    Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
                    For Each a In Work.GetConsumingEnumerable()
                        a()
                    Next
                End Sub)
            Worker.IsBackground = True
            Worker.SetApartmentState(Threading.ApartmentState.STA)
            Worker.Start()
        End If
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim done As New Threading.ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         Steps.Clear()
                         Captions.Clear()
                         body()
                     Catch ex As Exception
                         failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                     End Try
                     done.Set()
                 End Sub)
        ' A dialog that no step closes would keep the thread waiting.
        If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("A dialog stayed open.")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' Queues steps for the dialogs that the next call opens. Each runs on a timer tick inside the
    ''' innermost open dialog, again on later ticks until it returns True.
    ''' </summary>
    Sub Later(ByVal ParamArray acts() As Func(Of Boolean))
        Steps.AddRange(acts)
        StartTicker()
    End Sub

    Private Sub StartTicker()
        Dim ticker As New Timer With {.Interval = 100}
        AddHandler ticker.Tick, AddressOf Tick
        ticker.Start()
    End Sub

    ''' <summary>
    ''' A timer does not tick while its own Tick runs, so each tick hands on to a new timer, which
    ''' ticks inside the dialogs that the step opens.
    ''' </summary>
    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Timer).Dispose()
        If Steps.Count = 0 Then Return
        StartTicker()
        Dim s = Steps(0)
        Steps.RemoveAt(0)
        If Not s() Then Steps.Insert(0, s)
    End Sub

    ''' <summary>A step that types text into a box of a dialog and clicks one of its menu items.</summary>
    Function Submit(ByVal box As TextBox, ByVal text As String, ByVal item As MenuItem) As Func(Of Boolean)
        Return Function()
                   box.Text = text
                   item.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>A step that closes the open message box and keeps its caption in Captions.</summary>
    Function CloseMessage() As Func(Of Boolean)
        Return Function()
                   For Each f As Form In Application.OpenForms
                       If f.GetType.Name = "MessageBoxForm" Then
                           Captions.Add(f.Text)
                           f.Close()
                           Return True
                       End If
                   Next
                   Return False
               End Function
    End Function

    ''' <summary>
    ''' Lays out a "Data Base" folder holding copies of Blank.sdf under the given names, drops the
    ''' forms of the last test and shows a new main window.
    ''' </summary>
    Function StartMain(ByVal ParamArray names() As String) As frmMain
        Dim forms = Ui.Forms
        For Each p In forms.GetType.GetProperties()
            If GetType(Form).IsAssignableFrom(p.PropertyType) Then p.SetValue(forms, Nothing)
        Next
        Dim folder = AppPath & "/Data Base"
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        IO.Directory.CreateDirectory(folder)
        For Each name In names
            IO.File.Copy(AppPath & "/Blank.sdf", DbPath(name))
        Next
        Dim main As frmMain = forms.frmMain
        main.Show()
        Return main
    End Function

    Sub SelectDictionary(ByVal main As frmMain, ByVal name As String)
        main.ListBox1.SelectedItem = name
    End Sub

    Function DbPath(ByVal name As String) As String
        Return AppPath & "/Data Base/" & name & ".sdf"
    End Function

    Function Query(ByVal name As String, ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using cn As New SqliteConnection("Data Source=" & DbPath(name))
            Call New SqliteDataAdapter(sql, cn).Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>Runs sql on a dictionary with values as @p0, @p1 and so on.</summary>
    Sub Exec(ByVal name As String, ByVal sql As String, ByVal ParamArray values() As Object)
        Using cn As New SqliteConnection("Data Source=" & DbPath(name))
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Sub AddWords(ByVal name As String, ByVal ParamArray stages() As String)
        For i = 0 To stages.Length - 1
            Exec(name, "INSERT INTO VocabTable (Vocab, Meaning, Stage) VALUES (@p0, @p1, @p2)", "word" & i, "meaning" & i, stages(i))
        Next
    End Sub

    ''' <summary>Sets the slot flags of BoxTable rows first to last, and the text of row 1 or 0.</summary>
    Sub SetBoxRows(ByVal name As String, ByVal first As Integer, ByVal last As Integer)
        Exec(name, "UPDATE BoxTable SET Flag = @p0 WHERE ID BETWEEN @p1 AND @p2", True, first, last)
    End Sub

    Sub SetBoxText(ByVal name As String, ByVal row As Integer, ByVal text As String)
        Exec(name, "UPDATE BoxTable SET Info = @p0 WHERE ID = @p1", text, row)
    End Sub

    Function Stages(ByVal name As String) As String()
        Return Query(name, "Select * from VocabTable").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(3))).ToArray()
    End Function

    Function Field(ByVal obj As Object, ByVal name As String) As Object
        Return obj.GetType.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
    End Function

    ''' <summary>Calls a protected On... method of a form, as a tap or key press would.</summary>
    Sub Raise(ByVal form As Form, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {e})
    End Sub
End Module
