<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Runs a test as the program's UI thread does: its own STA thread with a Windows Forms
''' message context, so each test gets fresh default form instances.</summary>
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

    Friend Sub Run(Body As Action)
        Dim Failure As Exception = Nothing
        Dim T As New Thread(Sub()
                                SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                Try
                                    Settings.Reload()
                                    Body()
                                Catch ex As Exception
                                    Failure = ex
                                End Try
                            End Sub)
        T.SetApartmentState(ApartmentState.STA)
        T.Start()
        T.Join()
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>Answers the next modal dialog of type F once it is shown.</summary>
    Friend Sub Answer(Of F As Form)(Act As Action(Of F))
        Dim Tick As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Tick.Tick, Sub()
                                  Dim Dialog = Application.OpenForms.OfType(Of F).FirstOrDefault(Function(x) x.Modal)
                                  If Dialog Is Nothing Then Exit Sub
                                  Tick.Dispose()
                                  Act(Dialog)
                              End Sub
        Tick.Start()
    End Sub
End Module
