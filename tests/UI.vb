Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' All tests run on one thread of their own, where the program is started once through
''' MDIParent1, so that the default form instances are the same for every test.
''' </summary>
Friend Module UI
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UIThread As Thread
    Private Started As Boolean

    Friend ReadOnly Property Forms As Global.ReadIR3Mod2014.My.MyProject.MyForms
        Get
            Return Global.ReadIR3Mod2014.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Runs the test body on the UI thread, with the program started and the demo spectrum open.</summary>
    Sub Run(ByVal Body As Action)
        If UIThread Is Nothing Then
            UIThread = New Thread(Sub()
                                      For Each Item As Action In Work.GetConsumingEnumerable()
                                          Item()
                                      Next
                                  End Sub)
            UIThread.IsBackground = True
            UIThread.SetApartmentState(ApartmentState.STA)
            UIThread.Start()
        End If
        Dim Failure As Exception = Nothing
        Dim Done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         If Not Started Then
                             Started = True
                             Forms.MDIParent1.Show()
                             Pump(Function() LendadIr > 0)
                         End If
                         Body()
                     Catch ex As Exception
                         Failure = ex
                     Finally
                         Done.Set()
                     End Try
                 End Sub)
        Done.Wait()
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    ''' <summary>Lets the program handle its events until Condition holds, or 10 s have passed.</summary>
    Sub Pump(Optional ByVal Condition As Func(Of Boolean) = Nothing)
        Dim Limit As Date = Now.AddSeconds(If(Condition Is Nothing, 0.3, 10))
        Do
            Application.DoEvents()
            If Condition IsNot Nothing AndAlso Condition() Then Exit Sub
            Thread.Sleep(10)
        Loop While Now < Limit
        If Condition IsNot Nothing Then Throw New TimeoutException("The program did not get there in time.")
    End Sub

    ''' <summary>
    ''' Runs Action and answers the message boxes it shows with Answer; returns their titles,
    ''' joined by "|".
    ''' </summary>
    Function Answering(ByVal Answer As DialogResult, ByVal Action As Action) As String
        Dim Titles As New List(Of String)
        Dim Watch As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Watch.Tick, Sub()
                                   For Each Shown As Form In Application.OpenForms
                                       If Shown.GetType().Name.Contains("MessageBox") AndAlso Shown.Visible Then
                                           Titles.Add(Shown.Text)
                                           Shown.DialogResult = Answer
                                           Exit For
                                       End If
                                   Next
                               End Sub
        Watch.Start()
        Try
            Action()
        Finally
            Watch.Stop()
            Watch.Dispose()
        End Try
        Return String.Join("|", Titles)
    End Function

    ''' <summary>Runs Open, which shows a modal form, and Act once while that form is shown.</summary>
    Sub During(ByVal Open As Action, ByVal Act As Action)
        Dim Watch As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Watch.Tick, Sub()
                                   Watch.Stop()
                                   Act()
                               End Sub
        Watch.Start()
        Open()
        Watch.Dispose()
    End Sub

    ''' <summary>Raises a mouse event on a control, as the mouse over it would.</summary>
    Sub Mouse(ByVal Target As Control, ByVal EventName As String, Optional ByVal X As Integer = 0, Optional ByVal Y As Integer = 0,
              Optional ByVal Button As MouseButtons = MouseButtons.None)
        Dim Handler As Reflection.MethodInfo = GetType(Control).GetMethod("On" & EventName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If EventName = "MouseLeave" OrElse EventName = "DoubleClick" OrElse EventName = "Click" Then
            Handler.Invoke(Target, {EventArgs.Empty})
        Else
            Handler.Invoke(Target, {New MouseEventArgs(Button, 1, X, Y, 0)})
        End If
    End Sub
End Module
