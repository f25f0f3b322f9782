Imports System.Threading

' The tests share the current directory and the dialog answers, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms in a test: runs a body on its own STA thread (so each test gets
''' fresh default form instances) and answers the modal dialogs its handlers open, in order.
''' </summary>
Friend Class Ui
    ''' <summary>Caption and message of every modal dialog answered, in order.</summary>
    Public Shared Seen As New List(Of String)
    Private Shared answers As New Queue(Of Object)
    Private Shared handled As New HashSet(Of Form)
    Private Shared dialogFailure As Exception

    ''' <summary>
    ''' Queues replies to the next dialogs: a button's text ("OK", "Yes", "No", "Cancel"), text for
    ''' an input box ("=42" types 42, then OK), or an Action(Of Form) that handles the dialog itself.
    ''' </summary>
    Public Shared Sub Answer(ParamArray replies() As Object)
        SyncLock answers
            For Each r As Object In replies
                answers.Enqueue(r)
            Next
        End SyncLock
    End Sub

    Public Shared Sub Run(body As Action)
        Seen.Clear()
        answers.Clear()
        handled.Clear()
        dialogFailure = Nothing
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Dim timer As New Windows.Forms.Timer With {.Interval = 40}
                                AddHandler timer.Tick, AddressOf Tick
                                timer.Start()
                                Try
                                    body()
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                timer.Stop()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    f.Dispose()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(60000) Then Throw New TimeoutException("UI thread; dialogs seen: " & String.Join(" / ", Seen))
        If failure Is Nothing Then failure = dialogFailure
        If failure IsNot Nothing Then Throw New Exception(failure.Message & " (dialogs seen: " & String.Join(" / ", Seen) & ")", failure)
        If answers.Count > 0 Then Throw New Exception("Dialogs expected but not shown: " & answers.Count)
    End Sub

    Private Shared Sub Tick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse Not handled.Add(f) Then Continue For
            ' A common dialog shows the same form each time it opens.
            AddHandler f.VisibleChanged, Sub() handled.Remove(f)
            Dim msg As Object = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)
            Seen.Add(f.Text & ": " & CStr(msg))
            Dim reply As Object = "Cancel"
            SyncLock answers
                If answers.Count > 0 Then reply = answers.Dequeue() Else Seen.Add("(unexpected)")
            End SyncLock
            ' Answered after this tick returns: Mono does not tick a timer again while its Tick runs,
            ' and the answer may open further dialogs.
            f.BeginInvoke(New MethodInvoker(Sub() Respond(f, reply)))
        Next
    End Sub

    Private Shared Sub Respond(f As Form, reply As Object)
        Try
            If TypeOf reply Is Action(Of Form) Then
                CType(reply, Action(Of Form))(f)
            ElseIf CStr(reply).StartsWith("=") Then
                Find(Of TextBox)(f, Function(c) True).Text = CStr(reply).Substring(1)
                Click(f, "OK")
            Else
                Click(f, CStr(reply))
            End If
        Catch ex As Exception
            ' A failed assertion inside a dialog closes it and fails the test.
            If dialogFailure Is Nothing Then dialogFailure = ex
            f.Close()
        End Try
    End Sub

    Public Shared Sub Click(f As Control, text As String)
        Find(Of Button)(f, Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    Public Shared Function Find(Of T As Control)(parent As Control, match As Func(Of T, Boolean)) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso match(CType(c, T)) Then Return CType(c, T)
            Dim inner As T = Find(c, match)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>A new empty folder under the system's temp folder.</summary>
    Public Shared Function NewFolder() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "xeen-test-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function
End Class
