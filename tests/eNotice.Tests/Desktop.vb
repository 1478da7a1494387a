Imports System.IO
Imports System.Reflection
Imports System.Security.Principal
Imports Mono.Data.Sqlite
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the eNotice tests share: the service stand-in on 127.0.0.1 with a data file of the test's
''' own, the store and UMMID.xml in the common application data folder, eNotice's settings and its
''' default forms, which each test starts afresh and disposes.
''' </summary>
Public MustInherit Class Desktop
    Implements IDisposable

    Public Const ServiceUrl As String = "http://127.0.0.1:18731/eNotice.asmx"
    Public Const Email As String = "demo@example.com"
    Public Shared ReadOnly DataFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "eNotice")
    Public Shared ReadOnly ServiceData As String = Path.Combine(Path.GetTempPath(), "eNoticeTests-service.xml")
    Private Shared ReadOnly BrowserLog As String = Path.Combine(Path.GetTempPath(), "eNoticeTests-browser.log")
    Private Shared service As System.Diagnostics.Process

    Friend ReadOnly Settings As Global.eNotice.My.MySettings = Global.eNotice.My.MySettings.Default

    Shared Sub New()
        Dim output As String = AppDomain.CurrentDomain.BaseDirectory
        ' frmNotice looks for SetPer.exe, its icons and New.wav beside the running program, which
        ' here is the test host.
        If Path.GetFullPath(Path.Combine(output, "x")) <> Path.GetFullPath(Path.Combine(Application.StartupPath, "x")) Then
            For Each name As String In {"SetPer.exe", "LogOff.ico", "Login.ico", "New.ico", "error.ico", "New.wav"}
                File.Copy(Path.Combine(output, name), Path.Combine(Application.StartupPath, name), True)
            Next
        End If
        ' Links go to the browser stand-in, which records them in BrowserLog.
        Dim browser As String = Path.GetFullPath(Path.Combine(output, "..", "..", "..", "..", "..", "stubs", "browser"))
        Environment.SetEnvironmentVariable("PATH", browser & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("ENOTICE_BROWSER_LOG", BrowserLog)
        File.WriteAllText(ServiceData, "<eNoticeData />")
        Dim start As New ProcessStartInfo("mono", "eNoticeService.exe http://127.0.0.1:18731/ """ & ServiceData & """")
        start.UseShellExecute = False
        start.WorkingDirectory = output
        service = Process.Start(start)
        ' The tests run in an application domain of their own, unloaded when they end.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() service.Kill()
        Threading.Thread.Sleep(1500)
    End Sub

    Protected Sub New()
        WriteService(Notices(12))
        File.Delete(BrowserLog)
        Directory.CreateDirectory(DataFolder)
        File.Delete(Path.Combine(DataFolder, "MsgData.xml"))
        Execute(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MsgData.sql")))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UMMID.xml"), Path.Combine(DataFolder, "UMMID.xml"), True)
        Settings.Reset()
        Settings.Email = Email
        Settings.Password = "demo"
        Settings.WSeNotice = ServiceUrl
        Settings.CheckUpdatesAfter = 2
        Settings.SettingBoxDFTO = True
        Settings.CurrUserName = WindowsIdentity.GetCurrent().Name
        Settings.Save()
    End Sub

    Private ReadOnly started As New List(Of Global.eNotice.frmNotice)

    ''' <summary>The default frmNotice, which the program's own code reaches too.</summary>
    Friend Function DefaultNotice() As Global.eNotice.frmNotice
        started.Add(Forms.frmNotice)
        Return Forms.frmNotice
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Under Mono a form's Dispose leaves its timer ticking and its tray icon up, which would
        ' poll on into the next test and keep the test host from ending; both are stopped here.
        For Each form As Global.eNotice.frmNotice In started
            form.Timer1.Dispose()
            form.NotifyIcon1.Dispose()
        Next
        Forms.frmHistory = Nothing
        Forms.frmPreferences = Nothing
        Forms.frmNotice = Nothing
    End Sub

    Friend ReadOnly Property Forms() As Global.eNotice.My.MyProject.MyForms
        Get
            Return Global.eNotice.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The service's data: the two users, and count notices to demo from office, msgID 41 up.</summary>
    Protected Shared Function Notices(ByVal count As Integer) As XElement
        Dim data As XElement = <eNoticeData>
                                   <User ID="1" Email="office@example.com" Password="office"/>
                                   <User ID="2" Email=<%= Email %> Password="demo"/>
                               </eNoticeData>
        For i As Integer = 1 To count
            data.Add(<Notice msgID=<%= 40 + i %> FromUserID="1" msgDateTime=<%= New Date(2026, 12, i, 9, 0, 0).ToString("s") %>
                         msgHeader=<%= "Notice " & i %> msgDescription=<%= "Text of notice " & i %> msgURL=""/>,
                     <Delivery UniqueMsgID=<%= 1000 + i %> msgID=<%= 40 + i %> ToUserID="2" Acknowledged="false"/>)
        Next
        Return data
    End Function

    Protected Shared Sub WriteService(ByVal data As XElement)
        data.Save(ServiceData)
    End Sub

    ''' <summary>Shows frmNotice as the program starts it, and lets its timer poll once.</summary>
    Protected Function StartAndPoll() As Global.eNotice.frmNotice
        Dim notice As Global.eNotice.frmNotice = DefaultNotice()
        notice.Show()
        Dim boxes As List(Of String) = Pump(Function() notice.blnAppLoggedIn, 15)
        Assert.Empty(boxes)
        Return notice
    End Function

    ''' <summary>
    ''' Runs the message loop until the condition holds or the time is up. Modal windows opened
    ''' meanwhile are closed, and the text of each returned.
    ''' </summary>
    Protected Shared Function Pump(ByVal condition As Func(Of Boolean), ByVal seconds As Double) As List(Of String)
        Return WhileModal(Sub()
                              Dim until As Date = Date.Now.AddSeconds(seconds)
                              Do While Not condition() AndAlso Date.Now < until
                                  Application.DoEvents()
                                  Threading.Thread.Sleep(20)
                              Loop
                          End Sub)
    End Function

    ''' <summary>
    ''' Runs the action; each modal window that it opens is handed to inspect, if given, then closed.
    ''' Returns the text of each message box so closed.
    ''' </summary>
    Protected Shared Function WhileModal(ByVal action As Action, Optional ByVal inspect As Action(Of Form) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Using closer As New Timer()
            closer.Interval = 200
            AddHandler closer.Tick, Sub()
                                        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                            If Not open.Modal Then Continue For
                                            Dim text As FieldInfo = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                            If text IsNot Nothing Then texts.Add(CStr(text.GetValue(open)))
                                            If inspect IsNot Nothing Then inspect(open)
                                            open.Close()
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Return texts
    End Function

    ''' <summary>The addresses that the browser stand-in has been asked to open, once it has been.</summary>
    Protected Shared Function OpenedLinks() As String()
        Pump(Function() File.Exists(BrowserLog) AndAlso New FileInfo(BrowserLog).Length > 0, 10)
        Return File.ReadAllLines(BrowserLog)
    End Function

    Protected Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    Protected Shared Sub CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    Protected Shared Sub Execute(ByVal sql As String)
        Using store As New SqliteConnection("Data Source=" & Path.Combine(DataFolder, "MsgData.xml"))
            store.Open()
            Using command As New SqliteCommand(sql, store)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The store's rows as msgID, FromUser, ToUser, msgHeader, msgDescription; newest msgID first.</summary>
    Protected Shared Function StoreRows() As List(Of Object())
        Dim rows As New List(Of Object())
        Using store As New SqliteConnection("Data Source=" & Path.Combine(DataFolder, "MsgData.xml"))
            store.Open()
            Using query As New SqliteCommand("Select msgID, FromUser, ToUser, msgHeader, msgDescription From tblPushMessage Order By msgID Desc", store)
                Using reader As SqliteDataReader = query.ExecuteReader()
                    Do While reader.Read()
                        Dim row(4) As Object
                        reader.GetValues(row)
                        rows.Add(row)
                    Loop
                End Using
            End Using
        End Using
        Return rows
    End Function

    Protected Shared Function UserMaxMsgID() As Dictionary(Of String, String)
        Dim ummid As New Global.eNotice.dsUserMaxMsgID()
        ummid.ReadXml(Path.Combine(DataFolder, "UMMID.xml"))
        Return ummid.Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r("UserName")), Function(r) CStr(r("MaxMsgID")))
    End Function
End Class
