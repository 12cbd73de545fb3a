<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's own default form instances. The My template keeps those instances per
''' thread, so each test runs on a thread of its own and starts from a new Form1 with its defaults.
''' </summary>
Friend Module Ui

    ''' <summary>A failure inside a modal window's loop, where it would otherwise be lost.</summary>
    Private modalFailure As Exception

    Friend ReadOnly Property Forms As BlendCalc.My.MyProject.MyForms
        Get
            Return BlendCalc.My.MyProject.Forms
        End Get
    End Property

    Sub Run(ByVal body As Action(Of BlendCalc.Form1))
        Dim failure As Exception = Nothing
        modalFailure = Nothing
        Dim t As New Threading.Thread(
            Sub()
                Try
                    Dim f As BlendCalc.Form1 = Forms.Form1
                    f.Show()
                    Application.DoEvents()
                    body(f)
                Catch ex As Exception
                    failure = ex
                Finally
                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                        open.Dispose()
                    Next
                End Try
            End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        t.Join()
        If modalFailure IsNot Nothing Then failure = modalFailure
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Queues an action for the next window to open; it runs once that window shows. Mono raises
    ''' the internal event Application.FormAdded for each window it opens. A failure closes that
    ''' window and fails the test.
    ''' </summary>
    Sub WhenModal(ByVal action As Action(Of Form))
        Dim opened As New List(Of Form)
        Dim formAdded = GetType(Application).GetEvent("FormAdded", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim onAdded As EventHandler = Sub(sender, e) opened.Add(sender)
        formAdded.GetAddMethod(True).Invoke(Nothing, {onAdded})
        Dim waited = Stopwatch.StartNew()
        ' A timer, unlike a posted call, lets the previous window's loop end first.
        Dim poll As New Timer With {.Interval = 50}
        AddHandler poll.Tick,
            Sub()
                Dim modal = opened.LastOrDefault(Function(m) m.Visible)
                If modal Is Nothing AndAlso waited.ElapsedMilliseconds < 10000 Then Return
                poll.Dispose()
                formAdded.GetRemoveMethod(True).Invoke(Nothing, {onAdded})
                Try
                    action(modal)
                Catch ex As Exception
                    If modalFailure Is Nothing Then modalFailure = ex
                    If modal IsNot Nothing Then modal.Close()
                End Try
            End Sub
        poll.Start()
    End Sub

    ''' <summary>Opens Options > Set Overlap and runs the action on it.</summary>
    Sub SetOverlap(ByVal f As BlendCalc.Form1, ByVal action As Action(Of BlendCalc.Overlaps))
        WhenModal(Sub(d) action(DirectCast(d, BlendCalc.Overlaps)))
        f.SetOverlapsToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Queues the reading and closing of the next message box. Mono's message box keeps its text
    ''' in the field msgbox_text.
    ''' </summary>
    Sub WhenMessage(ByVal read As Action(Of String))
        WhenModal(Sub(m)
                      read(m.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m))
                      m.Close()
                  End Sub)
    End Sub

    ''' <summary>Clicks a button that answers with a message box, and returns the message.</summary>
    Function ClickForMessage(ByVal button As Button) As String
        Dim message As String = Nothing
        WhenMessage(Sub(text) message = text)
        button.PerformClick()
        Return message
    End Function

    ''' <summary>Sets a box's text and leaves it, which runs its LostFocus handler.</summary>
    Sub Enter(ByVal box As TextBox, ByVal text As String)
        box.FindForm().Activate()
        box.Focus()
        box.Text = text
        Forms.Form1.tbar_ProjectorCount.Focus()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Types text key by key through the box's KeyPress filter; False when a key is refused.
    ''' </summary>
    Function Type(ByVal box As TextBox, ByVal text As String) As Boolean
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each key As Char In text
            Dim e As New KeyPressEventArgs(key)
            onKeyPress.Invoke(box, {e})
            If e.Handled Then Return False
            box.Text &= key
        Next
        Return True
    End Function
End Module
