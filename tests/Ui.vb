Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the forms of every test on one thread with its own message loop, as the program does, so
''' that default form instances and asynchronous callbacks stay on that thread.
''' </summary>
Public Module Ui
    Private ReadOnly Marshaller As Control = StartLoop()

    Private Function StartLoop() As Control
        Dim started As New ManualResetEvent(False)
        Dim target As Control = Nothing
        Dim loopThread As New Thread(Sub()
                                         target = New Control()
                                         Dim handle = target.Handle
                                         started.Set()
                                         Application.Run()
                                     End Sub)
        loopThread.IsBackground = True
        loopThread.SetApartmentState(ApartmentState.STA)
        loopThread.Start()
        started.WaitOne()
        Return target
    End Function

    Public Function OnUi(Of T)(work As Func(Of T)) As T
        Return CType(Marshaller.Invoke(work), T)
    End Function

    Public Sub OnUi(work As Action)
        Marshaller.Invoke(work)
    End Sub

    ''' <summary>Starts work on the UI thread without waiting, for clicks that open a modal box.</summary>
    Public Sub PostToUi(work As Action)
        Marshaller.BeginInvoke(work)
    End Sub

    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do
            If OnUi(condition) Then Return True
            Thread.Sleep(50)
        Loop While Date.Now < deadline
        Return False
    End Function

    ''' <summary>Waits for the open MsgBox, closes it and returns its text.</summary>
    Public Function CloseMsgBox() As String
        Dim box As Form = Nothing
        Assert.True(WaitFor(Function()
                                box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                                Return box IsNot Nothing
                            End Function), "no message box opened")
        Return OnUi(Function()
                        Dim text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        box.Close()
                        Return text
                    End Function)
    End Function
End Module
