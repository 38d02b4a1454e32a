Imports System.Reflection

''' <summary>
''' Runs the program's forms for the tests: one STA thread holds them all (My.Forms' default
''' instances belong to a thread), and the main form comes from the program's own start.
''' </summary>
Friend Module Ui
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private Worker As Threading.Thread
    Private StartedMain As SelroTra.frmMain

    Sub Run(Job As Action)
        If Worker Is Nothing Then
            Worker = New Threading.Thread(Sub()
                                              For Each A In Work.GetConsumingEnumerable()
                                                  A()
                                              Next
                                          End Sub) With {.IsBackground = True}
            Worker.SetApartmentState(Threading.ApartmentState.STA)
            Worker.Start()
        End If
        Dim Failure As Exception = Nothing
        Dim Done As New Threading.ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         Job()
                     Catch ex As Exception
                         Failure = ex
                     End Try
                     Done.Set()
                 End Sub)
        ' A message box left open would hold the thread: the test fails instead of hanging.
        If Not Done.Wait(60000) Then Throw New TimeoutException("The forms' thread is held, by a message box or a dialog.")
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    Sub SetLicenceFlag(Value As Boolean)
        Type.GetType("Zmanim_Info_2016.modFriendVariables, ZmanimInfo2016").GetField("Password_Is_True").SetValue(Nothing, Value)
    End Sub

    ''' <summary>
    ''' The main form as My.Application's OnCreateMainForm makes it, shown and loaded; Fresh drops the
    ''' one the other tests used.
    ''' </summary>
    Function Main(Optional Fresh As Boolean = False) As SelroTra.frmMain
        If Fresh AndAlso StartedMain IsNot Nothing Then
            StartedMain.Dispose()
            StartedMain = Nothing
        End If
        If StartedMain Is Nothing Then
            Dim App As New SelroTra.My.MyApplication
            GetType(SelroTra.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(App, Nothing)
            StartedMain = GetType(SelroTra.My.MyApplication).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(App)
            StartedMain.Show()
            Pump()
        End If
        Return StartedMain
    End Function

    Sub Pump()
        For I As Integer = 1 To 20
            Application.DoEvents()
        Next
    End Sub

    Function Find(Of T As Control)(Root As Control, Name As String) As T
        Return CType(Root.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>Runs Act on the first open form of type F, from inside its ShowDialog loop.</summary>
    Sub WhenShown(Of F As Form)(Act As Action(Of F))
        Dim Tick As New Timer With {.Interval = 50}
        AddHandler Tick.Tick, Sub()
                                  Dim Dialog = Application.OpenForms.OfType(Of F)().FirstOrDefault()
                                  If Dialog Is Nothing OrElse Not Dialog.Visible Then Exit Sub
                                  Tick.Stop()
                                  Act(Dialog)
                              End Sub
        Tick.Start()
    End Sub
End Module
