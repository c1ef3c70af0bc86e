Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests on one UI thread, pumps its messages while a test waits, and closes the message
''' boxes that the program shows, keeping their texts in Zpravy. One thread serves all tests
''' because Mono's WinForms hands finished background work back to the thread that first made a
''' form; the program's default form instances (My.Forms) are disposed after each test.
''' </summary>
Module Ui
    Public Zpravy As New List(Of String)
    Private ReadOnly Prace As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Casovace As New List(Of Windows.Forms.Timer)
    Private ReadOnly Zavrene As New HashSet(Of Form)
    Private ReadOnly UiVlakno As Thread = SpustVlakno()

    ReadOnly Property Forms As Global.Automaticke_Vypnuti_PC.My.MyProject.MyForms
        Get
            Return Global.Automaticke_Vypnuti_PC.My.MyProject.Forms
        End Get
    End Property

    ReadOnly Property ProgramDir As String
        Get
            Return Path.GetDirectoryName(GetType(Global.Automaticke_Vypnuti_PC.Form1).Assembly.Location)
        End Get
    End Property

    ReadOnly Property StubLog As String
        Get
            Return Environment.GetEnvironmentVariable("AVPC_STUB_LOG")
        End Get
    End Property

    Private Function SpustVlakno() As Thread
        Dim vlakno As New Thread(Sub()
                                     For Each prace_ In Prace.GetConsumingEnumerable()
                                         prace_()
                                     Next
                                 End Sub) With {.IsBackground = True}
        vlakno.SetApartmentState(ApartmentState.STA)
        vlakno.Start()
        Return vlakno
    End Function

    ''' <summary>Runs body on the UI thread with nastaveni.dat holding settings and an empty stub log.</summary>
    Sub Run(settings As String, body As Action)
        File.WriteAllText(Path.Combine(ProgramDir, "nastaveni.dat"), settings)
        Environment.SetEnvironmentVariable("AVPC_STUB_LOG", Path.Combine(ProgramDir, "stubs.log"))
        File.WriteAllText(StubLog, "")
        Dim chyba As Exception = Nothing
        Dim hotovo As New ManualResetEventSlim()
        Prace.Add(Sub()
                      Zpravy.Clear()
                      Potom(Function() False, Nothing)
                      Try
                          body()
                      Catch ex As Exception
                          chyba = ex
                      Finally
                          For Each casovac In Casovace
                              casovac.Dispose()
                          Next
                          Casovace.Clear()
                          Zavrene.Clear()
                          Forms.about = Nothing
                          Forms.nastaveni = Nothing
                          Forms.updater = Nothing
                          Forms.new_ver = Nothing
                          Forms.Form2 = Nothing
                          Forms.Form1 = Nothing
                          hotovo.Set()
                      End Try
                  End Sub)
        hotovo.Wait()
        If chyba IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(chyba).Throw()
    End Sub

    ''' <summary>Starts the program as its start does: Form2 loads the settings and shows Form1.</summary>
    Sub Start()
        Forms.Form2.Show()
        Assert.True(Wait(Function() Forms.Form1.Visible))
    End Sub

    Function Wait(podminka As Func(Of Boolean), Optional sekundy As Integer = 10) As Boolean
        Dim konec = Date.Now.AddSeconds(sekundy)
        Do Until podminka() OrElse Date.Now > konec
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return podminka()
    End Function

    ''' <summary>
    ''' Once podminka holds, runs akce from the message loop, also inside a modal dialog. Every
    ''' tick first closes an open message box (again, until it is gone) and keeps its text once.
    ''' </summary>
    Sub Potom(podminka As Func(Of Boolean), akce As Action)
        Dim casovac As New Windows.Forms.Timer With {.Interval = 20}
        Casovace.Add(casovac)
        AddHandler casovac.Tick, Sub()
                                     For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         If f.GetType().Name = "MessageBoxForm" Then
                                             If Zavrene.Add(f) Then Zpravy.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                             f.Close()
                                         End If
                                     Next
                                     If podminka() Then
                                         casovac.Stop()
                                         akce()
                                     End If
                                 End Sub
        casovac.Start()
    End Sub

    Function Log() As String
        Return File.ReadAllText(StubLog)
    End Function
End Module
