<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Runs each test on one STA thread with a Windows Forms message context, as the program's
''' UI thread (Mono posts that context's callbacks to the thread that made it first); the forms a
''' test opened are disposed after it, so each test gets fresh default form instances.</summary>
Friend Module Ui
    Friend ReadOnly Property Settings As Global.Sniper.My.MySettings
        Get
            Return Global.Sniper.My.MySettings.Default
        End Get
    End Property

    Friend ReadOnly Property MainForm As Global.Sniper.Form1
        Get
            Return Global.Sniper.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>Shows the main window as the program starts it; the registration dialog that opens
    ''' first for an unregistered user is closed with 閉じる, going on as a trial.</summary>
    Friend Function ShowMain() As Global.Sniper.Form1
        Answer(Of Global.Sniper.Form5)(Sub(f) f.Button2.PerformClick())
        MainForm.Show()
        Return MainForm
    End Function

    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Pending As New List(Of Windows.Forms.Timer)
    Private ReadOnly UiThread As Thread = StartUi()

    Private Function StartUi() As Thread
        Dim T As New Thread(Sub()
                                SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                For Each Item In Work.GetConsumingEnumerable()
                                    Item()
                                Next
                            End Sub) With {.IsBackground = True}
        T.SetApartmentState(ApartmentState.STA)
        T.Start()
        Return T
    End Function

    Friend Sub Run(Body As Action)
        Dim Failure As Exception = Nothing
        Using Done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             Settings.Reload()
                             Body()
                         Catch ex As Exception
                             Failure = ex
                         Finally
                             Pending.ForEach(Sub(Tick) Tick.Dispose())
                             Pending.Clear()
                             For Each Open In Application.OpenForms.Cast(Of Form)().ToList()
                                 Open.Dispose()
                             Next
                             Global.Sniper.My.MyProject.Forms.Form1 = Nothing
                             Done.Set()
                         End Try
                     End Sub)
            Done.Wait()
        End Using
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>Answers the next modal dialog of type F once it is shown.</summary>
    Friend Sub Answer(Of F As Form)(Act As Action(Of F))
        Dim Tick As New Windows.Forms.Timer With {.Interval = 50}
        Pending.Add(Tick)
        AddHandler Tick.Tick, Sub()
                                  Dim Dialog = Application.OpenForms.OfType(Of F).FirstOrDefault(Function(x) x.Modal)
                                  If Dialog Is Nothing Then Exit Sub
                                  Tick.Dispose()
                                  Act(Dialog)
                              End Sub
        Tick.Start()
    End Sub
End Module
