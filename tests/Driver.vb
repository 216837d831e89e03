Imports System.Reflection
Imports System.Xml.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs frmMT1070 as the program does, from the settings beside MT1070.exe in this folder:
''' keys go through the form's and the text boxes' own KeyDown handlers, message boxes are read
''' and closed, other dialogs are handed to OnDialog, and a card run is ended with F3 once
''' StopWhen holds (or after 60 seconds).
''' </summary>
Friend Class Driver
    Implements IDisposable

    ''' <summary>
    ''' Mono embedding entry point, resolved inside the running process.
    ''' </summary>
    <Runtime.InteropServices.DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    Public Shared ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory
    Public Shared ReadOnly IniFile As String = IO.Path.Combine(Bin, "Ini", "MT1070_顧客カード発行.xml")
    Public Shared ReadOnly CommonFile As String = IO.Path.Combine(Bin, "Ini", "共通設定.xml")
    ''' <summary>
    ''' File bytes keyed by path. Dispose writes them back, so every test starts from the shipped
    ''' settings whatever SetSetting changed.
    ''' </summary>
    Private Shared ReadOnly Originals As New Dictionary(Of String, Byte())

    Public ReadOnly Form As MT1070.frmMT1070
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' A unique folder per driver, handed to the card stub through PCARDRW_DIR. Each port gets an
    ''' in folder for inserted cards and an out folder for cards put out.
    ''' </summary>
    Public ReadOnly Cards As String = IO.Path.Combine(IO.Path.GetTempPath(), "mt1070cards-" & Guid.NewGuid.ToString("N"))
    Public LoadMessage As String
    Public OnDialog As Action(Of Form)
    Public StopWhen As Func(Of Boolean)
    ''' <summary>
    ''' A Windows Forms timer, so it ticks only while messages are pumped: in Pump, DoEvents, or a
    ''' modal loop inside a key handler.
    ''' </summary>
    Private ReadOnly mTimer As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Records the forms already answered, so a message box or dialog that stays open across
    ''' several ticks is handled only once.
    ''' </summary>
    Private ReadOnly mHandled As New HashSet(Of Form)
    ''' <summary>
    ''' Date.MaxValue means no run is in progress. This keeps Watch from pressing F3.
    ''' </summary>
    Private mRunStart As Date = Date.MaxValue

    Shared Sub New()
        ' Application.StartupPath is the folder of the first command-line argument.
        mono_runtime_set_main_args(1, {IO.Path.Combine(Bin, "MT1070.exe")})
        ' The originals are captured once, before any SetSetting of any driver can change the
        ' files.
        For Each f In {IniFile, CommonFile}
            Originals(f) = IO.File.ReadAllBytes(f)
        Next
    End Sub

    ''' <param name="settings">"element=value" for either settings file, applied before the start;
    ''' Dispose puts the shipped files back</param>
    Public Sub New(ParamArray settings() As String)
        For Each s In settings
            ' The name is taken up to the first "=" and the value is everything after it. A
            ' connection string value such as "Host=...;Port=1" therefore stays whole.
            SetSetting(s.Split("="c)(0), s.Substring(s.IndexOf("="c) + 1))
        Next
        ' Only the in folder is created here. The out folder is left to the stub, which is why
        ' CardsOut checks that it exists.
        IO.Directory.CreateDirectory(IO.Path.Combine(Cards, "COM1", "in"))
        ' Set before the form is built, so the stub sees this folder when the port is opened.
        Environment.SetEnvironmentVariable("PCARDRW_DIR", Cards)
        ' The timer starts before the form, so message boxes shown during Load are already caught.
        AddHandler mTimer.Tick, AddressOf Watch
        mTimer.Start()
        Form = New MT1070.frmMT1070
        ' Captures the message label during Load, before later steps overwrite its text.
        AddHandler Form.Load, Sub() LoadMessage = Form.lblMessage.Text
        Form.Show()
        ' 300 ms of pumping lets Load and the start-up lookup finish before the test continues.
        Pump(300)
    End Sub

    ''' <summary>
    ''' Writes the element in whichever of the two files has it, or in both if both do. A name found
    ''' in neither file changes nothing.
    ''' </summary>
    Public Shared Sub SetSetting(ByVal name As String, ByVal value As String)
        For Each f In {IniFile, CommonFile}
            Dim doc = XDocument.Load(f)
            Dim el = doc.Root.Element(name)
            If el IsNot Nothing Then
                el.Value = value
                doc.Save(f)
            End If
        Next
    End Sub

    Public Shared Function Setting(ByVal file As String, ByVal name As String) As String
        ' Throws if the element is absent, because Element returns Nothing.
        Return XDocument.Load(file).Root.Element(name).Value
    End Function

    Public Shared Sub Pump(ByVal ms As Integer)
        ' The loop runs DoEvents at least once, even for 0 ms.
        Dim till = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < till
    End Sub

    ''' <summary>A key pressed on the form, or on the given control (KeyPreview sends the form's first).</summary>
    Public Sub Key(ByVal k As Keys, Optional ByVal target As Control = Nothing)
        ' OnKeyDown is protected, so reflection raises KeyDown as a real key would, with no
        ' focused window needed.
        Dim onKeyDown = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' With no target the form gets the key. With a target, that control's own KeyDown handlers
        ' run.
        onKeyDown.Invoke(If(target, Form), {New KeyEventArgs(k)})
        Pump(50)
    End Sub

    Public Sub KeyUp(ByVal k As Keys)
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, {New KeyEventArgs(k)})
        Pump(50)
    End Sub

    ''' <summary>F12: returns when the run has ended.</summary>
    Public Sub Run()
        ' Setting the start time arms Watch. The F12 handler does not return until the run ends,
        ' and Watch's ticks pumped inside it can press F3 meanwhile.
        mRunStart = Now
        Key(Keys.F12)
        ' Disarms Watch, so F3 is not pressed outside a run.
        mRunStart = Date.MaxValue
    End Sub

    Public Sub InsertCard(ByVal name As String, Optional ByVal content As String = "")
        ' The default empty content stands for a blank card.
        IO.File.WriteAllText(IO.Path.Combine(Cards, "COM1", "in", name), content)
    End Sub

    Public Function CardsOut() As String()
        Dim out = IO.Path.Combine(Cards, "COM1", "out")
        If Not IO.Directory.Exists(out) Then Return {}
        ' Sorted by path, so the cards come back in file-name order.
        Return IO.Directory.GetFiles(out).OrderBy(Function(f) f).Select(Function(f) IO.File.ReadAllText(f)).ToArray
    End Function

    Public Shared Function Visible(ByVal ParamArray controls() As Control) As Boolean()
        Return controls.Select(Function(c) c.Visible).ToArray
    End Function

    Private Sub Watch(ByVal sender As Object, ByVal e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToList
            ' MessageBoxForm and its private msgbox_text field belong to the Mono Windows Forms
            ' message box. The text is recorded and the box closed.
            If f.GetType.Name = "MessageBoxForm" Then
                If mHandled.Add(f) Then
                    Messages.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                    f.Close()
                End If
            ElseIf f.Modal AndAlso OnDialog IsNot Nothing AndAlso mHandled.Add(f) Then
                OnDialog(f)
            End If
        Next
        ' F3 is pressed only during Run while F3 is visible, and only when StopWhen holds or 60
        ' seconds have passed since the run began.
        If mRunStart <> Date.MaxValue AndAlso Form.btnFunc03.Visible AndAlso
           ((StopWhen IsNot Nothing AndAlso StopWhen()) OrElse Now > mRunStart.AddSeconds(60)) Then
            Key(Keys.F3)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form may already be disposed, for example after F1 closed it.
        If Not Form.IsDisposed Then Form.Close()
        mTimer.Stop()
        Pump(50)
        Form.Dispose()
        ' Deletes the card folders together with any cards written.
        IO.Directory.Delete(Cards, True)
        For Each kv In Originals
            IO.File.WriteAllBytes(kv.Key, kv.Value)
        Next
    End Sub
End Class

''' <summary>The customer master KMF of the PostgreSQL that stubs/db.sh starts.</summary>
Friend Module Kmf
    Private Function Connect() As Npgsql.NpgsqlConnection
        ' The connection string is read from the common file on every call, so a test's Xmlオラクル
        ' setting also redirects Kmf until Dispose restores the file.
        Dim cnn As New Npgsql.NpgsqlConnection(Driver.Setting(Driver.CommonFile, "Xmlオラクル"))
        cnn.Open()
        Return cnn
    End Function

    Public Sub Execute(ByVal sql As String)
        Using cnn = Connect(), cmd As New Npgsql.NpgsqlCommand(sql, cnn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Query(ByVal sql As String) As String
        Using cnn = Connect(), cmd As New Npgsql.NpgsqlCommand(sql, cnn)
            ' Convert.ToString turns a database NULL into "" and a number into text, for example a
            ' COUNT of 62 into "62".
            Return Convert.ToString(cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>KMF with customers 1 to 41 of company 1, 100 to 120 of company 2, and customer 12's data.</summary>
    Public Sub Reset()
        ' The tables end up with 41 + 21 = 62 rows.
        Execute("DELETE FROM KMF")
        Execute("INSERT INTO KMF (KAISYA, CD, CCD) SELECT 1, n, n FROM generate_series(1, 41) n")
        Execute("INSERT INTO KMF (KAISYA, CD, CCD) SELECT 2, n, n FROM generate_series(100, 120) n")
        ' Only customer 12 gets a name, points and dates. The reissue tests rely on these values.
        Execute("UPDATE KMF SET NM = '山田 花子', POINT = 1234, NYUKAI = 20190401, UDATE = 20261201 WHERE KAISYA = 1 AND CCD = 12")
    End Sub
End Module
