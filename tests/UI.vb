Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs form code as a Windows Forms program does: on one STA thread, with its message boxes
''' answered by a timer as a user would.
''' </summary>
Module UI
    Sub RunSta(ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim worker As New Thread(Sub()
                                     Try
                                         Try
                                             body()
                                         Finally
                                             For Each form As Form In Application.OpenForms.Cast(Of Form).ToList
                                                 form.Close()
                                             Next
                                         End Try
                                     Catch ex As Exception
                                         failure = ExceptionDispatchInfo.Capture(ex)
                                     End Try
                                 End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>Closes each message box that opens on this thread; the list gets their messages.</summary>
    Function AnswerMessageBoxes() As List(Of String)
        Dim messages As New List(Of String)
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList
                                       ' Mono shows a message box as a form that keeps its text in msgbox_text.
                                       messages.Add(box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box).ToString)
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
        Return messages
    End Function

    ''' <summary>Answers the first form of type T that this thread shows, as its user would.</summary>
    Sub WhenShown(Of T As Form)(ByVal answer As Action(Of T))
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim form As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                   If form IsNot Nothing AndAlso form.Visible Then
                                       timer.Stop()
                                       answer(form)
                                   End If
                               End Sub
        timer.Start()
    End Sub

    Function PumpUntil(ByVal condition As Func(Of Boolean)) As Boolean
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Do Until condition() OrElse watch.ElapsedMilliseconds > 10000
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return condition()
    End Function
End Module
