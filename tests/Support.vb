Imports System.Runtime.ExceptionServices

' The forms share Module1's state, so no two tests may run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms as the program does: on one UI thread, whose default form instances
''' (My.Forms) they share, acting on each window from the message loop that shows it. Also builds
''' record files as the device writes them.
''' </summary>
Friend Module Support
    Private Failure As Exception

    ''' <summary>FormMain's default instance on this thread: the one FormViewDetect reads.</summary>
    ReadOnly Property Main As FormMain
        Get
            Return Global.LeakBrow.My.MyProject.Forms.FormMain
        End Get
    End Property

    Private Sub Fail(ByVal ex As Exception)
        If Failure Is Nothing Then Failure = ex
        ' Lets a view waiting in Load for FormInput go on, so that it can close.
        InputOver = 0
        For Each F As Form In Application.OpenForms.Cast(Of Form)().ToList()
            F.Close()
        Next
    End Sub

    Private Sub OnThreadException(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        Fail(e.Exception)
    End Sub

    ' Mono's forms work on one UI thread: every test's forms run on this one, in turn.
    Private ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private UiThread As Thread

    ''' <summary>Runs Body on the UI thread, with a new FormMain, and throws what failed there.</summary>
    Sub RunUi(ByVal Body As Action)
        Dim Failed As Exception = Nothing
        Dim Done As New ManualResetEventSlim
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      AddHandler Application.ThreadException, AddressOf OnThreadException
                                      For Each Job As Action In Work.GetConsumingEnumerable()
                                          Job()
                                      Next
                                  End Sub)
            UiThread.IsBackground = True
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Work.Add(Sub()
                     Failure = Nothing
                     Global.LeakBrow.My.MyProject.Forms.FormMain = Nothing
                     Try
                         Body()
                     Catch ex As Exception
                         Fail(ex)
                     End Try
                     Failed = Failure
                     Done.Set()
                 End Sub)
        Assert.True(Done.Wait(TimeSpan.FromMinutes(1)), "the forms did not close")
        If Failed IsNot Nothing Then ExceptionDispatchInfo.Capture(Failed).Throw()
    End Sub

    ''' <summary>Calls Act on the first shown form that Match takes, once the message loop shows it.</summary>
    Sub WhenShown(ByVal Match As Func(Of Form, Boolean), ByVal Act As Action(Of Form))
        Dim Poll As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Poll.Tick, Sub()
                                  Dim F As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso Match(x))
                                  If F Is Nothing Then Exit Sub
                                  Poll.Dispose()
                                  Try
                                      Act(F)
                                  Catch ex As Exception
                                      Fail(ex)
                                  End Try
                              End Sub
        Poll.Start()
    End Sub

    Sub WhenShown(Of T As Form)(ByVal Act As Action(Of T))
        WhenShown(Function(F) TypeOf F Is T, Sub(F) Act(DirectCast(F, T)))
    End Sub

    ''' <summary>Answers the next message box with Answer.</summary>
    Sub AnswerMessageBox(ByVal Answer As DialogResult)
        WhenShown(Function(F) F.GetType().Name.Contains("MessageBox"), Sub(F) F.DialogResult = Answer)
    End Sub

    ''' <summary>Pumps messages until Condition holds, for at most Seconds.</summary>
    Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 10) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        While Not Condition() And Now < Until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return Condition()
    End Function

    ''' <summary>A user's double-click on C.</summary>
    Sub DoubleClick(ByVal C As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(C, {EventArgs.Empty})
    End Sub

    Function Lines(ByVal View As FormViewDetect) As String()
        Return View.ListBox1.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
    End Function

    ''' <summary>
    ''' Lists Folder in FormMain, opens its first record as the user does, calls Act on the view that
    ''' shows it and returns to FormMain. The ini is the folder's LeakBrow.ini.
    ''' </summary>
    Sub OpenView(ByVal Folder As String, ByVal Act As Action(Of FormViewDetect))
        CfgFile = Path.Combine(Folder, "LeakBrow.ini")
        Main.ShowFolder(Folder)
        Main.ListBoxRecords.SelectedIndex = 0
        ' Load pumps messages only while it waits for FormInput, before it fills ListBox1.
        WhenShown(Function(F) TypeOf F Is FormViewDetect AndAlso DirectCast(F, FormViewDetect).ListBox1.Items.Count > 0,
                  Sub(F)
                      Try
                          Act(DirectCast(F, FormViewDetect))
                      Finally
                          DirectCast(F, FormViewDetect).ButtonExit.PerformClick()
                      End Try
                  End Sub)
        Main.OpenRecord()
    End Sub

    ' The record file of device 141 at 12:00:00, and the name its recording at 12:00:00 takes.
    Public Const RecordName As String = "A8C0234.BIN"
    Public Const RecordingName As String = "120000_141_3.BIN"

    ''' <summary>
    ''' One 8-byte entry: amplitude in tenths of a mV at gain index Gain, valid ratio 8 / 10, and a
    ''' recording at WaveSeconds of the day when that is not negative.
    ''' </summary>
    Function Entry(ByVal AmpTenths As Integer, ByVal Status As Integer, Optional ByVal Gain As Integer = 4, Optional ByVal WaveSeconds As Integer = -1) As Byte()
        Dim Byte2 As Integer = Status
        If WaveSeconds >= 0 Then Byte2 = Byte2 Or &H80 Or ((WaveSeconds >> 16) And 7) << 4
        Return New Byte() {CByte(Gain), 10, CByte(Byte2), 8, CByte(AmpTenths And 255), CByte(AmpTenths >> 8), CByte(WaveSeconds And 255), CByte((WaveSeconds >> 8) And 255)}
    End Function

    ''' <summary>
    ''' A new folder holding one record: DetectSet (duration code 2, 123.45 Hz, averaging mode 2), the
    ''' DetectResult header (maximum gain index 4, CZT 50 Hz and 512 points, times one, two and three
    ''' hours after 2000-01-01) and the entries.
    ''' </summary>
    Function NewFolder(ByVal ParamArray Entries()() As Byte) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "LeakBrowTest" & Guid.NewGuid().ToString("N"))
        Dim Bytes As New List(Of Byte)
        For Each Word As Integer In {2, 10, 6, 20, 80, 12345, 2, 3}
            Bytes.AddRange(BitConverter.GetBytes(CShort(Word)))
        Next
        Bytes.AddRange(New Byte() {1, CByte(Entries.Length), 2, 4, 0, 2, 7, 0, 1, 50, 0, 2})
        For Each Seconds As Integer In {3600, 7200, 10800}
            Bytes.AddRange(BitConverter.GetBytes(Seconds))
        Next
        For Each E As Byte() In Entries
            Bytes.AddRange(E)
        Next
        Directory.CreateDirectory(Folder)
        File.WriteAllBytes(Path.Combine(Folder, RecordName), Bytes.ToArray())
        Return Folder
    End Function

    ''' <summary>
    ''' Twelve items, the largest valid one (600 mV) at index 10. Index 0 is 25 mV at gain index 2,
    ''' so 100 mV at the maximum gain; index 1 (1200 mV) has status 0 and counts in no statistic;
    ''' index 2 has a recording at 12:00:00.
    ''' </summary>
    Function TwelveItems() As String
        Return NewFolder(Entry(250, 4, Gain:=2), Entry(12000, 0), Entry(2000, 4, WaveSeconds:=43200), Entry(2500, 2),
                         Entry(3000, 4), Entry(3500, 2), Entry(4000, 4), Entry(4500, 2), Entry(5000, 4),
                         Entry(5500, 2), Entry(6000, 4), Entry(3200, 2))
    End Function
End Module
