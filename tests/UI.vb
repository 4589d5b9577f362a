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
                                         body()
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

    Function PumpUntil(ByVal condition As Func(Of Boolean)) As Boolean
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Do Until condition() OrElse watch.ElapsedMilliseconds > 10000
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return condition()
    End Function
End Module
