Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Drives the program's MainForm as a user would: clicks its controls, and answers the message
''' boxes, selection dialogs and file dialogs that they open, in the order queued.
''' </summary>
Friend NotInheritable Class Ui
    Implements IDisposable

    Public ReadOnly Form As MainForm
    '''<summary>The text of every message box that appeared, in order.</summary>
    Public ReadOnly Messages As New List(Of String)

    Private ReadOnly Answers As New Queue(Of KeyValuePair(Of String, String))
    Private WithEvents Watch As New System.Windows.Forms.Timer With {.Interval = 50}

    ' Mono's Windows Forms wants every form on one thread, so all tests share one UI thread.
    Private Shared Marshaller As Control

    ''' <summary>
    ''' Runs a test on the UI thread with a new MainForm shown, and throws what the test threw.
    ''' </summary>
    Public Shared Sub Run(test As Action(Of Ui))
        If Marshaller Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim thread As New Thread(Sub()
                                         ' Posts from the upload worker come back to this thread.
                                         SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                         Marshaller = New Control()
                                         Marshaller.CreateControl()
                                         ready.Set()
                                         Application.Run()
                                     End Sub) With {.IsBackground = True}
            thread.SetApartmentState(ApartmentState.STA)
            thread.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        Marshaller.Invoke(New MethodInvoker(Sub()
                                                Try
                                                    Using ui As New Ui()
                                                        test(ui)
                                                    End Using
                                                Catch ex As Exception
                                                    failure = ex
                                                End Try
                                            End Sub))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub New()
        Form = New MainForm()
        Form.Show()
        Application.DoEvents()
        Watch.Start()
    End Sub

    ''' <summary>
    ''' Queues the button (by its text) that answers the next dialog, and for a file dialog the
    ''' file name typed into it first.
    ''' </summary>
    Public Sub Answer(button As String, Optional fileName As String = Nothing)
        Answers.Enqueue(New KeyValuePair(Of String, String)(button, fileName))
    End Sub

    '''<summary>Clicks a button, going to its tab first as a user must.</summary>
    Public Sub Click(control As Button)
        Dim parent As Control = control.Parent
        While Not TypeOf parent Is TabPage
            parent = parent.Parent
        End While
        Form.MainTabControl.SelectedTab = DirectCast(parent, TabPage)
        Application.DoEvents()
        control.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Pumps messages until the condition holds, failing after the timeout.</summary>
    Public Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim limit As DateTime = DateTime.Now.AddSeconds(seconds)
        While Not condition()
            If DateTime.Now > limit Then Throw New TimeoutException("The form did not reach the expected state.")
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If open Is Form OrElse Not open.Visible OrElse Not open.Modal Then Continue For
            Dim text As FieldInfo = open.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(open)))
            ' A dialog nobody expected is cancelled, and the test sees it in Messages.
            Dim answer As KeyValuePair(Of String, String) = If(Answers.Count > 0, Answers.Dequeue(), New KeyValuePair(Of String, String)("Cancel", Nothing))
            If answer.Value IsNot Nothing Then
                TypeFileName(open, answer.Value)
            End If
            Dim button As Button = FindButton(open, answer.Key)
            If button Is Nothing Then
                Messages.Add("No button " & answer.Key & " in " & open.Text)
                open.Close()
            Else
                button.PerformClick()
            End If
            Return
        Next
    End Sub

    Private Sub TypeFileName(dialogForm As Form, fileName As String)
        For Each dialog As FileDialog In {DirectCast(Form.SaveDialog, FileDialog), Form.OpenDialog}
            If GetType(FileDialog).GetField("form", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog) Is dialogForm Then
                Dim box As ComboBox = DirectCast(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog), ComboBox)
                box.Text = fileName
            End If
        Next
    End Sub

    Private Shared Function FindButton(parent As Control, text As String) As Button
        For Each child As Control In parent.Controls
            Dim button As Button = TryCast(child, Button)
            If button IsNot Nothing AndAlso button.Visible AndAlso button.Text.Replace("&", "") = text Then Return button
            Dim inner As Button = FindButton(child, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Throws the form away without its closing prompts, which the tests of closing answer.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Dispose()
        ' The form's timers belong to no container that its Dispose knows of, so they are
        ' stopped here before they poll a port that is gone.
        Form.SetupUpdateTimer.Dispose()
        Form.StartStopLogButtonTimer.Dispose()
        Form.SerPort.Close()
        Form.Dispose()
        Application.DoEvents()
    End Sub

End Class
