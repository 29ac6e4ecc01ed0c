Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test as the program's UI thread does, and answers the modal windows it opens.
''' </summary>
Friend Module Ui
    Private failure As Exception
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly thread As Thread = StartThread()

    ''' <summary>
    ''' One UI thread for all tests, with the synchronization context that Application.Run gives the
    ''' program: Mono's WindowsFormsSynchronizationContext posts to the thread that made the first one.
    ''' </summary>
    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                For Each item As Action In work.GetConsumingEnumerable()
                                    item()
                                Next
                            End Sub) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Runs body on the UI thread, disposes the forms' default instances so that the next test gets
    ''' new ones, and rethrows what body or an answer threw.
    ''' </summary>
    Sub Run(ByVal body As Action)
        failure = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         If failure Is Nothing Then failure = ex
                     End Try
                     Dim forms As Object = E_Terminal.My.MyProject.Forms
                     For Each p As Reflection.PropertyInfo In forms.GetType().GetProperties()
                         If GetType(Form).IsAssignableFrom(p.PropertyType) Then p.SetValue(forms, Nothing)
                     Next
                     done.Set()
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("The test's UI work did not end.")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Calls answer once, from inside the modal loop that shows it, with the first visible form of
    ''' type T that ready accepts. When answer throws, every open form is closed so the test ends.
    ''' </summary>
    Sub WhenShown(Of T As Form)(ByVal answer As Action(Of T), Optional ByVal ready As Func(Of T, Boolean) = Nothing)
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As T In Application.OpenForms.OfType(Of T).ToList()
                                       If f.Visible AndAlso (ready Is Nothing OrElse ready(f)) Then
                                           timer.Dispose()
                                           Try
                                               answer(f)
                                           Catch ex As Exception
                                               If failure Is Nothing Then failure = ex
                                               For Each open As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                                                   open.Close()
                                               Next
                                           End Try
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Handles messages until done holds.
    ''' </summary>
    Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(30)
        Do Until done()
            If Date.Now > limit Then Throw New TimeoutException()
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub
End Module
