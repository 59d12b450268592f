Imports System.Reflection
Imports System.Threading

''' <summary>
''' Plays the user for modal screens: a background thread watches the newest open form, closes message
''' boxes (keeping their texts) and runs, on the UI thread, the next step queued for that form's type.
''' After the time limit every open form is closed, so a test that waits on a screen fails, not hangs.
''' </summary>
Public Class UiDriver
    Implements IDisposable
    Private ReadOnly steps As New Queue(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly handled As New HashSet(Of Form)
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly deadline As Date
    Private running As Boolean = True

    Public Sub New(Optional ByVal seconds As Integer = 60)
        deadline = Now.AddSeconds(seconds)
        Dim watcher As New Thread(AddressOf Watch) With {.IsBackground = True}
        watcher.Start()
    End Sub

    ''' <summary>
    ''' Queues a step for the next time a form of type T is the newest open form.
    ''' </summary>
    Public Function Run(Of T As Form)(ByVal action As Action(Of T)) As UiDriver
        SyncLock steps
            steps.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) action(DirectCast(f, T))))
        End SyncLock
        Return Me
    End Function

    Private Sub Watch()
        While running
            Thread.Sleep(100)
            ' A driver disposed during the sleep must leave the next test's forms alone.
            If Not running Then Exit While
            Dim top As Form = Nothing
            Try
                For Each f As Form In Application.OpenForms
                    If f.Visible AndAlso f.IsHandleCreated AndAlso Not handled.Contains(f) Then top = f
                Next
            Catch ex As InvalidOperationException
                Continue While
            End Try
            If top Is Nothing Then Continue While
            If Now > deadline Then
                top.BeginInvoke(New Action(AddressOf top.Close))
                Continue While
            End If
            Dim text As FieldInfo = top.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                handled.Add(top)
                SyncLock Messages
                    Messages.Add(CStr(text.GetValue(top)))
                End SyncLock
                top.BeginInvoke(New Action(AddressOf top.Close))
                Continue While
            End If
            Dim stepNow As Action(Of Form) = Nothing
            SyncLock steps
                If steps.Count > 0 AndAlso steps.Peek().Key.IsInstanceOfType(top) Then stepNow = steps.Dequeue().Value
            End SyncLock
            If stepNow IsNot Nothing Then
                Dim started As New ManualResetEvent(False)
                Dim target As Form = top
                top.BeginInvoke(New Action(Sub()
                                               started.Set()
                                               stepNow(target)
                                           End Sub))
                started.WaitOne(5000)
                Thread.Sleep(200)
            End If
        End While
    End Sub

    ''' <summary>
    ''' The texts of the message boxes shown so far, one line each.
    ''' </summary>
    Public ReadOnly Property Said As String
        Get
            SyncLock Messages
                Return String.Join(vbLf, Messages)
            End SyncLock
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        running = False
    End Sub
End Class
