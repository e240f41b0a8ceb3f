Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared set-up for the tests: one work folder, one UI thread for every form, and the steps of
''' Sub main that open the database and build the level table.
''' </summary>
Public Module TestEnv
    Private m_UiForm As Form
    Private m_Opened As Boolean
    Public ReadOnly WorkDir As String = Path.Combine(Path.GetTempPath(), "training-tests-" & Process.GetCurrentProcess().Id.ToString)

    ''' <summary>Runs the action on the single UI thread that owns every form of the tests.</summary>
    Public Sub Ui(ByVal action As Action)
        If m_UiForm Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    m_UiForm = New Form
                                    Dim h = m_UiForm.Handle
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            t.IsBackground = True
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            ready.WaitOne()
        End If
        Dim err As Exception = Nothing
        m_UiForm.Invoke(New MethodInvoker(Sub()
                                              Try
                                                  action()
                                              Catch ex As Exception
                                                  err = ex
                                              End Try
                                          End Sub))
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ''' <summary>Pumps messages on the UI thread until the condition holds or the time runs out.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        Do
            If condition() Then Return True
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < deadline
        Return condition()
    End Function

    ''' <summary>Opens g_Conn on a fresh data file in the work folder (the level table is built once).</summary>
    Public Sub FreshDatabase()
        Directory.CreateDirectory(WorkDir)
        Environment.CurrentDirectory = WorkDir
        If g_Conn.State = ConnectionState.Open Then g_Conn.Close()
        If File.Exists("SpeedReadData.dat") Then File.Delete("SpeedReadData.dat")
        g_Conn.Open()
        If Not m_Opened Then
            InitSpeedLevelTable()
            m_Opened = True
        End If
    End Sub

    ''' <summary>Raises a control's Click as a mouse click does (picture buttons have no PerformClick).</summary>
    Public Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Runs the action on the UI thread, answers every message box it shows and returns their texts.</summary>
    Public Function CaptureMessages(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Ui(Sub()
               Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
               AddHandler t.Tick, Sub()
                                      For Each f As Form In New ArrayList(Application.OpenForms)
                                          If f.GetType.Name = "MessageBoxForm" Then
                                              texts.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                              f.DialogResult = answer
                                              f.Close()
                                          End If
                                      Next
                                  End Sub
               t.Start()
               Try
                   action()
               Finally
                   t.Dispose()
               End Try
           End Sub)
        Return texts
    End Function
    ''' <summary>Runs the action; when a dialog of type T comes up, hands it to onShown and closes it.</summary>
    Public Sub WhileShown(Of T As Form)(ByVal action As Action, ByVal onShown As Action(Of T))
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In New ArrayList(Application.OpenForms)
                                    If TypeOf f Is T AndAlso f.Visible Then
                                        tm.Stop()
                                        onShown(CType(f, T))
                                        f.Close()
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            action()
        Finally
            tm.Dispose()
        End Try
    End Sub

    ''' <summary>Sub main's steps (the database, when not open yet), then LogoForm, which makes and shows the index window.</summary>
    Public Sub StartProgram()
        If g_IndexForm IsNot Nothing Then Return
        If g_Conn.State <> ConnectionState.Open Then FreshDatabase()
        Dim tForm As New LogoForm
        tForm.Show()
        Assert.True(WaitFor(Function() g_IndexForm IsNot Nothing AndAlso g_IndexForm.Visible AndAlso tForm.IsDisposed))
    End Sub

    ''' <summary>Runs SQL on g_Conn with the values bound by position, through Training's own OleDb stand-in: the test
    ''' project also sees the framework's System.Data.OleDb, so the command type comes from g_Conn's assembly.</summary>
    Public Function Sql(ByVal text As String, ByVal ParamArray values() As Object) As Object
        Dim cmd As Object = Activator.CreateInstance(g_Conn.GetType().Assembly.GetType("System.Data.OleDb.OleDbCommand"), text, g_Conn)
        For Each v In values
            cmd.Parameters.Add("?", v)
        Next
        Return cmd.ExecuteScalar()
    End Function
End Module
