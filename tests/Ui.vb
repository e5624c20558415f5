Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Test driver: runs the program's code on one UI thread and acts on its windows as a user would.
''' Each step waits until a visible form of its type is the program's newest one open, then acts on it once.
''' </summary>
Public Class Ui
    Private Shared oThread As Thread
    Private Shared oHost As Form
    Private Shared qStatus As String = ""

    Public Class Stp
        Public Match As Func(Of Form, Boolean)
        Public Act As Action(Of Form)
        Public Name As String
    End Class

    Public Shared Function [On](Of T As Form)(act As Action(Of T)) As Stp
        Return New Stp With {.Match = Function(f) TypeOf f Is T, .Act = Sub(f) act(DirectCast(f, T)), .Name = GetType(T).Name}
    End Function

    ''' <summary>Answers the next message box with button 1 (yes/OK), 2 (no) or 0 (cancel) and keeps its text.</summary>
    Public Shared Function Answer(nBtn As Integer, Optional oText As List(Of String) = Nothing) As Stp
        Return [On](Of CustomerFiles.MessageDialog)(
            Sub(d)
                If oText IsNot Nothing Then oText.Add(d.LblMsg1.Text)
                Select Case nBtn
                    Case 1 : d.BtnYes1.PerformClick()
                    Case 2 : d.BtnNo1.PerformClick()
                    Case Else : d.BtnEsc1.PerformClick()
                End Select
            End Sub)
    End Function

    ''' <summary>Runs body on the UI thread (it may show modal windows) while the steps act in order.</summary>
    Public Shared Sub Drive(body As Action, ParamArray steps() As Stp)
        Dim nNext As Integer = 0
        Dim oErr As Exception = Nothing
        Run(Sub()
                Dim oTim As New System.Windows.Forms.Timer With {.Interval = 150}
                AddHandler oTim.Tick,
                    Sub()
                        If nNext >= steps.Length Then Return
                        Dim oTop As Form = Nothing
                        For Each f As Form In Application.OpenForms
                            If f.Visible AndAlso Not f.IsMdiChild AndAlso f.GetType().Assembly Is GetType(MainForm).Assembly Then oTop = f
                        Next
                        qStatus = "waiting for " & steps(nNext).Name & " (step " & nNext + 1 & "), on top: " & If(oTop Is Nothing, "nothing", oTop.GetType().Name & " " & oTop.Text)
                        If oTop Is Nothing OrElse Not steps(nNext).Match(oTop) Then Return
                        Dim s = steps(nNext)
                        nNext += 1
                        ' Posted, so that a window the action opens runs its own loop outside this tick.
                        oHost.BeginInvoke(New MethodInvoker(Sub()
                                                                Try
                                                                    s.Act(oTop)
                                                                Catch ex As Exception
                                                                    If oErr Is Nothing Then oErr = ex
                                                                End Try
                                                            End Sub))
                    End Sub
                oTim.Start()
                Try
                    body()
                Finally
                    oTim.Stop()
                    oTim.Dispose()
                End Try
            End Sub)
        If oErr IsNot Nothing Then Throw New Exception("step failed: " & oErr.ToString())
        Assert.True(nNext = steps.Length, "steps done " & nNext & " of " & steps.Length &
                    If(nNext < steps.Length, ", waiting for " & steps(nNext).Name, ""))
    End Sub

    ''' <summary>Runs body on the one UI thread that every test shares, and waits for it.</summary>
    Public Shared Sub Run(body As Action)
        If oThread Is Nothing Then
            Dim oReady As New ManualResetEvent(False)
            oThread = New Thread(Sub()
                                     oHost = New Form With {.ShowInTaskbar = False, .Opacity = 0}
                                     AddHandler oHost.Load, Sub() oReady.Set()
                                     Application.Run(oHost)
                                 End Sub)
            oThread.SetApartmentState(ApartmentState.STA)
            oThread.IsBackground = True
            oThread.Start()
            oReady.WaitOne()
        End If
        Dim oErr As Exception = Nothing
        qStatus = ""
        Dim ar = oHost.BeginInvoke(New MethodInvoker(Sub()
                                                          Try
                                                              body()
                                                          Catch ex As Exception
                                                              oErr = ex
                                                          End Try
                                                      End Sub))
        If Not ar.AsyncWaitHandle.WaitOne(120000) Then Throw New TimeoutException("the program did not return, " & qStatus)
        If oErr IsNot Nothing Then Throw New Exception(oErr.ToString())
    End Sub
End Class
