Imports System.Collections.Concurrent
Imports System.IO
Imports System.Threading
Imports TwitterBoy.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' steps on one thread, the way the program runs, since the forms' default
''' instances are kept per thread. Message boxes that open during a step are read and answered.
''' </summary>
Module Ui
    ''' <summary>
    ''' Run adds steps here, and the worker takes them one at a time, so two steps never overlap.
    ''' </summary>
    Private ReadOnly Steps As New BlockingCollection(Of Action)
    ''' <summary>
    ''' Holds the texts of the closed message boxes, in order. Only the worker writes to it, and
    ''' tests read it after Run's wait returns.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>
    ''' Runs on the first use of the module. The thread is a background thread, so the test process
    ''' can end while it waits on the empty queue. WinForms dialogs need an STA thread.
    ''' </summary>
    Sub New()
        Dim worker As New Thread(Sub()
                                     For Each stepToRun In Steps.GetConsumingEnumerable()
                                         stepToRun()
                                     Next
                                 End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.IsBackground = True
        worker.Start()
    End Sub

    ''' <summary>
    ''' Blocks the caller until the step ends. A failure is caught on the worker and rethrown here,
    ''' wrapped so that the worker's exception stays as the inner one.
    ''' </summary>
    Public Sub Run(ByVal action As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            Steps.Add(Sub()
                          ' The timer is made inside the step, so it ticks only while the step
                          ' pumps messages, in a modal box or a message loop. Disposing it stops
                          ' it from answering in later steps.
                          Dim answer As New System.Windows.Forms.Timer With {.Interval = 100}
                          AddHandler answer.Tick, AddressOf AnswerMessageBoxes
                          answer.Start()
                          Try
                              action()
                          Catch ex As Exception
                              failure = ex
                          Finally
                              answer.Dispose()
                              done.Set()
                          End Try
                      End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        ' ToList copies the forms first, because Close removes a box from OpenForms. The type and
        ' the field are looked up by name through reflection.
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Messages.Add(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
            box.Close()
        Next
    End Sub

    ''' <summary>
    ''' Starts anew in an empty current directory, with the given settings file or none, and
    ''' shows Main unless asked not to.
    ''' </summary>
    Public Sub Fresh(Optional ByVal settingsText As String = Nothing, Optional ByVal showMain As Boolean = True)
        Run(Sub()
                ' Assigning Nothing to a My.Forms default instance disposes it, so the next access
                ' builds a new form.
                MyProject.Forms.Settings = Nothing
                MyProject.Forms.Main = Nothing
                Messages.Clear()
                ' Each test gets a new random temporary folder, because the tests expect the
                ' program to keep its settings file in the current directory.
                Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
                If settingsText IsNot Nothing Then File.WriteAllText(SettingsFile, settingsText)
                If showMain Then MyProject.Forms.Main.Show()
            End Sub)
    End Sub

    Public ReadOnly Property SettingsFile As String
        Get
            Return Path.Combine(Environment.CurrentDirectory, "TwitterBoy.Settings.xml")
        End Get
    End Property

    ''' <summary>
    ''' Clicks a link the way the mouse does, raising its LinkClicked event.
    ''' </summary>
    Public Sub ClickLink(ByVal link As LinkLabel)
        ' OnLinkClicked is protected, so reflection calls it with the label's first link, which
        ' must exist.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>
    ''' Account("Twitter", "alice", "pw1") gives "&lt;Twitter&gt;", then login and password lines
    ''' indented by a tab, then "&lt;/Twitter&gt;", each ended by LF, which matches a saved file
    ''' after normalizing.
    ''' </summary>
    Public Function Account(ByVal section As String, ByVal login As String, ByVal password As String) As String
        Return "<" & section & ">" & vbLf & vbTab & "<login>" & login & "</login>" & vbLf & vbTab & "<password>" & password & "</password>" & vbLf & "</" & section & ">" & vbLf
    End Function

    ''' <summary>
    ''' Language(2) gives a TwitterBoy section holding &lt;language&gt;2&lt;/language&gt;, and tests
    ''' put it last.
    ''' </summary>
    Public Function Language(ByVal index As Integer) As String
        Return "<TwitterBoy>" & vbLf & vbTab & "<language>" & index & "</language>" & vbLf & "</TwitterBoy>" & vbLf
    End Function
End Module
