Imports System.Threading

''' <summary>
''' Runs test code on one long-lived STA thread, so every form of the program lives on the same
''' thread as under My.Application, and answers the program's message boxes and dialogs.
''' </summary>
Public Module UiThread

    ''' <summary>Texts of the message boxes closed by the watcher, oldest first.</summary>
    Public ReadOnly Messages As New List(Of String)

    Private ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private worker As Thread

    ''' <summary>Runs body on the UI thread and waits; an exception in body is thrown here.</summary>
    Public Sub Run(body As Action)
        If worker Is Nothing Then
            ' As the program's start-up does: Form_Main's Load reads it whenever a form shows it again.
            Variable.defaultlang = Globalization.CultureInfo.CurrentUICulture.Name
            ' Mono's file dialogs remember their last folder here; one that is gone makes them refuse every name.
            IO.File.Delete(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".mono", "mwf_config"))
            worker = New Thread(Sub()
                                    For Each a In work.GetConsumingEnumerable()
                                        a()
                                    Next
                                End Sub)
            worker.IsBackground = True
            worker.SetApartmentState(ApartmentState.STA)
            worker.Start()
        End If
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEventSlim(False)
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         finished.Set()
                     End Try
                 End Sub)
        If Not finished.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("UI work did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' While a modal loop runs, calls step for each shown form of type T once it is visible;
    ''' step returns True when done with that form. Message boxes are closed and their text kept.
    ''' </summary>
    Public Function Watch(Of T As Form)(stepper As Func(Of T, Boolean)) As Windows.Forms.Timer
        Dim tm As New Windows.Forms.Timer With {.Interval = 50}
        Dim busy As Boolean = False
        AddHandler tm.Tick, Sub()
                                If busy Then Return
                                busy = True
                                Try
                                    CloseMessageBoxes()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If TypeOf f Is T AndAlso f.Visible AndAlso stepper(DirectCast(f, T)) Then tm.Stop()
                                    Next
                                Finally
                                    busy = False
                                End Try
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>Closes every open message box, keeping its text in Messages.</summary>
    Public Sub CloseMessageBoxes()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                Messages.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Calls a private or friend method of the program, as its own event handler would.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Dim m = target.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        Try
            Return m.Invoke(target, args)
        Catch ex As Reflection.TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

End Module
