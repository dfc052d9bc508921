' Starts HashConv the way its users do and answers the modal windows it opens, for the tests.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Driver
    Friend ReadOnly ShiftJis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")

    ''' <summary>
    ''' Runs the program from its entry point on a thread of its own, calls script with the main
    ''' window once it shows, then closes it. A failure in script fails the test.
    ''' </summary>
    Sub RunProgram(script As Action(Of HashConv.Form1))
        Dim failure As Exception = New Xunit.Sdk.XunitException("the main window did not show")
        Dim ui As New Threading.Thread(
            Sub()
                Dim timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        If Application.OpenForms.Count = 0 Then Exit Sub
                        timer.Stop()
                        Dim main = Application.OpenForms(0)
                        Try
                            failure = Nothing
                            script(CType(main, HashConv.Form1))
                        Catch ex As Exception
                            failure = ex
                        End Try
                        main.Close()
                    End Sub
                timer.Start()
                GetType(HashConv.Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
                timer.Dispose()
            End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        Assert.True(ui.Join(TimeSpan.FromMinutes(2)), "the program did not close")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Runs action while a timer hands each other window that opens, once, to answer, which
    ''' must close it.
    ''' </summary>
    Sub Answering(answer As Action(Of Form), action As Action)
        Dim answered As New List(Of Form)
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each window In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf window Is HashConv.Form1 OrElse Not window.Visible OrElse answered.Contains(window) Then Continue For
                    answered.Add(window)
                    Try
                        answer(window)
                    Catch ex As Exception
                        failure = ex
                        window.Close()
                    End Try
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Runs action and returns the texts of the message boxes it shows, each closed.</summary>
    Function Messages(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Answering(Sub(box)
                      ' Mono's message box draws its text itself and keeps it in this field.
                      texts.Add(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                      box.Close()
                  End Sub, action)
        Return texts
    End Function

    ''' <summary>A new empty folder for a test's files.</summary>
    Function NewFolder() As String
        Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    End Function
End Module
