Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

' The jobs share the program's module state and its one main form, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
' The job classes leave module state behind that some others stall on; they run in this order.
<Assembly: TestCollectionOrderer("Sentry4.Tests.JobClassOrder", "Sentry4.Tests")>

Public Class JobClassOrder : Implements Xunit.ITestCollectionOrderer
    Public Function OrderTestCollections(ByVal collections As IEnumerable(Of Xunit.Abstractions.ITestCollection)) As IEnumerable(Of Xunit.Abstractions.ITestCollection) Implements Xunit.ITestCollectionOrderer.OrderTestCollections
        Dim order As String() = {".MonitoringJobTests", ".ControllerJobTests", ".ShellJobTests", ".HistoryJobTests", ".ModuleCableJobTests", ".StartTests"}
        Return collections.OrderBy(Function(c) Array.FindIndex(order, Function(n) c.DisplayName.EndsWith(n)))
    End Function
End Class

''' <summary>
''' What the job tests share: one UI thread that owns the program's forms, the folder the program
''' runs from, and the dialogs a job opens.
''' </summary>
Friend Module TestSupport

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly UiThread As Thread = StartUiThread()

    Private Function StartUiThread() As Thread
        Dim t As New Thread(Sub()
                                For Each job As Action In Work.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>Runs a job on the UI thread, as the program's own handlers run, and rethrows its failure.</summary>
    Friend Sub OnUi(ByVal job As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim(False)
            Work.Add(Sub()
                         Try
                             job()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>The folder the program runs from: My.Application.Info.DirectoryPath.</summary>
    Friend ReadOnly Property ProgramFolder As String
        Get
            Return Path.GetDirectoryName(GetType(Sentry4.frmMain).Assembly.Location)
        End Get
    End Property

    ''' <summary>The main form as the program starts it: its default instance, constructed and loaded.</summary>
    Friend Function MainForm() As Sentry4.frmMain
        Dim f As Sentry4.frmMain = Sentry4.My.MyProject.Forms.frmMain
        If Not f.Visible Then
            f.Show()
            Application.DoEvents()
        End If
        Return f
    End Function

    ''' <summary>The main list's rows as the user reads them: event|time|date.</summary>
    Friend Function Rows() As List(Of String)
        Dim list As New List(Of String)
        OnUi(Sub()
                 For Each item As ListViewItem In MainForm().lvEventLog.Items
                     list.Add(item.Text & "|" & item.SubItems(1).Text & "|" & item.SubItems(2).Text)
                 Next
             End Sub)
        Return list
    End Function

    ''' <summary>
    ''' Runs a job on the UI thread and answers each modal dialog it opens: Answer gets the form
    ''' and its message (a message box's text, or the form's name) and may act on it; a dialog it
    ''' leaves open is closed with OK. Returns the messages in the order they came.
    ''' </summary>
    Friend Function Dialogs(ByVal job As Action, Optional ByVal answer As Action(Of Form, String) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        OnUi(Sub()
                 Dim handled As New HashSet(Of Form)
                 Using watch As New System.Windows.Forms.Timer()
                     watch.Interval = 50
                     AddHandler watch.Tick, Sub()
                                                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                    If f.Modal AndAlso f.Visible AndAlso handled.Add(f) Then
                                                        Dim text As String = MessageText(f)
                                                        seen.Add(text)
                                                        ' Mono keeps a form's last DialogResult into its next ShowDialog.
                                                        f.DialogResult = DialogResult.None
                                                        If answer IsNot Nothing Then answer(f, text)
                                                        If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.OK
                                                    End If
                                                Next
                                            End Sub
                     watch.Start()
                     job()
                 End Using
             End Sub)
        Return seen
    End Function

    ' Mono's message box keeps its text in the private field msgbox_text; other dialogs go by name.
    Private Function MessageText(ByVal f As Form) As String
        Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If field IsNot Nothing Then Return CStr(field.GetValue(f))
        Return f.Name
    End Function

End Module
