Imports System.Threading


<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on a thread of its own, where the program's default form instances (My.Forms)
''' are new, and pumps that thread's messages while a test waits.
''' </summary>
Module Ui
    ReadOnly Property Forms As Global.Automaticke_Vypnuti_PC.My.MyProject.MyForms
        Get
            Return Global.Automaticke_Vypnuti_PC.My.MyProject.Forms
        End Get
    End Property

    ReadOnly Property ProgramDir As String
        Get
            Return Global.Automaticke_Vypnuti_PC.My.MyProject.Application.Info.DirectoryPath
        End Get
    End Property

    Sub Run(body As Action)
        Dim chyba As Exception = Nothing
        Dim vlakno As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         chyba = ex
                                     Finally
                                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             f.Dispose()
                                         Next
                                     End Try
                                 End Sub)
        vlakno.SetApartmentState(ApartmentState.STA)
        vlakno.Start()
        vlakno.Join()
        If chyba IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(chyba).Throw()
    End Sub

    Function Wait(podminka As Func(Of Boolean), Optional sekundy As Integer = 10) As Boolean
        Dim konec = Date.Now.AddSeconds(sekundy)
        Do Until podminka() OrElse Date.Now > konec
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return podminka()
    End Function
End Module
