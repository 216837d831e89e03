''' <summary>Start, modes, F4 通信設定, F1 終了.</summary>
Public Class StartTest

    <Fact>
    Public Sub StartShowsHeadPanelPortAndNewIssueModeWithoutDatabase()
        ' With the master link off and an unreachable database, start-up needs neither.
        Using d As New Driver("Xml顧客マスター連動=0", "Xmlオラクル=Host=localhost;Port=1")
            Dim f = d.Form
            ' The texts of all labels on the head panel, joined by spaces.
            Dim head = String.Join(" ", f.CntHP.Controls.OfType(Of Label).Select(Function(l) l.Text))
            Assert.Contains("MT1070 顧客カードの発行", head)
            Assert.Contains("本店", head)
            Assert.Contains("受付1", head)
            Assert.Contains("00001", head)
            ' The shipped settings use COM1 at 38400.
            Assert.Equal("COM1", f.lblPortNum.Text)
            Assert.Equal("38400", f.lblBaudRate.Text)
            Assert.Equal("[新規発行]", f.lbl処理区分.Text)
            ' In new-issue mode F5 and F11 buttons are hidden. The F5 key still switches mode, as
            ' ModesSetTitlesPanelsAndKeys shows.
            Assert.Equal({True, True, False, True, True, True, False, True},
                         Driver.Visible(f.btnFunc01, f.btnFunc03, f.btnFunc05, f.btnFunc06, f.btnFunc07, f.btnFunc09, f.btnFunc11, f.btnFunc12))
            ' Without a database, item 1 starts at 00001.
            Assert.Equal("00001", f.txtDataItem1.Text)
            Assert.Equal(Now.ToString("yyyyMMdd"), f.txtDataItem3.Text)
            ' The point line shows zero points, right-aligned.
            Assert.Equal("ポイント       0点", f.txtPrint5.Text)
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ModesSetTitlesPanelsAndKeys()
        Using d As New Driver()
            Dim f = d.Form
            ' Reissue hides the count panel, shows the customer search panel and forces the count
            ' to 1.
            d.Key(Keys.F5)
            Assert.Equal("[再発行]", f.lbl処理区分.Text)
            Assert.Equal({False, True, False}, Driver.Visible(f.pnl枚数, f.pnl顧客検索, f.btnFunc11))
            Assert.Equal("1", f.txt枚数.Text)

            d.Key(Keys.F7)
            Assert.Equal("[カード読取]", f.lbl処理区分.Text)
            Assert.Equal("カードデータ （読取りデータ）", f.lblTitleData.Text)
            ' In read mode item 1 becomes read-only, and the print, count and search panels are
            ' hidden.
            Assert.True(f.txtDataItem1.ReadOnly)
            Assert.Equal({False, False, False}, Driver.Visible(f.pnlPrint, f.pnl枚数, f.pnl顧客検索))

            d.Key(Keys.F6)
            Assert.Equal("[新規発行]", f.lbl処理区分.Text)
            ' F6 returns to new issue, restores editing and puts focus on item 1.
            Assert.False(f.txtDataItem1.ReadOnly)
            Assert.Equal({True, True, False, True}, Driver.Visible(f.pnl枚数, f.pnlPrint, f.pnl顧客検索, f.btnFunc11))
            Assert.Same(f.txtDataItem1, f.ActiveControl)

            ' Up stops at item 1, Down moves on.
            d.Key(Keys.Up)
            Assert.Same(f.txtDataItem1, f.ActiveControl)
            d.Key(Keys.Down)
            Assert.NotSame(f.txtDataItem1, f.ActiveControl)
            d.Key(Keys.Up)
            Assert.Same(f.txtDataItem1, f.ActiveControl)

            ' Holding Shift switches to the shifted button row, showing F4 and hiding F3 and F12.
            d.Key(Keys.ShiftKey Or Keys.Shift)
            Assert.Equal({True, True, False, False}, Driver.Visible(f.btnFunc01, f.btnFunc04, f.btnFunc03, f.btnFunc12))
            d.KeyUp(Keys.ShiftKey)
            ' Releasing Shift brings back F3 and F12 and hides F4.
            Assert.Equal({False, True, True}, Driver.Visible(f.btnFunc04, f.btnFunc03, f.btnFunc12))
        End Using
    End Sub

    ''' <summary>Shift+F4 with the password typed into the dialog; the setting dialog answers OK or Cancel.</summary>
    Private Shared Sub CommSettings(ByVal d As Driver, ByVal password As String, Optional ByVal port As String = Nothing, Optional ByVal baudRate As String = Nothing)
        ' The password dialog is answered first, then the setting dialog. A port of Nothing makes
        ' the setting dialog answer with Cancel.
        d.OnDialog = Sub(dlg)
                         If TypeOf dlg Is cls共通.mFrmPassWord Then
                             dlg.Controls.OfType(Of TextBox).First.Text = password
                             dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                         ElseIf port Is Nothing Then
                             dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "キャンセル").PerformClick()
                         Else
                             ' The first TextBox on the setting dialog is the port entry.
                             dlg.Controls.OfType(Of TextBox).First.Text = port
                             dlg.Controls.OfType(Of ComboBox).First.Text = baudRate
                             dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                         End If
                     End Sub
        ' Shift goes down, F4 is pressed with Shift, then Shift is released, as a user would do
        ' it.
        d.Key(Keys.ShiftKey Or Keys.Shift)
        d.Key(Keys.F4 Or Keys.Shift)
        d.KeyUp(Keys.ShiftKey)
    End Sub

    <Fact>
    Public Sub CommSettingsNeedTheSuperPasswordAndAreKeptForTheNextStart()
        Using d As New Driver()
            ' With a wrong password the setting dialog never opens and the port stays COM1.
            CommSettings(d, "1234", "2", "9600")
            Assert.Equal({"パスワードが違います。処理を終了します。"}, d.Messages)
            Assert.Equal("COM1", d.Form.lblPortNum.Text)

            ' Cancel leaves both the label and the settings file unchanged.
            CommSettings(d, "1070")
            Assert.Equal("COM1", d.Form.lblPortNum.Text)
            Assert.Equal("1", Driver.Setting(Driver.IniFile, "XmlPort"))

            ' OK updates the labels and writes XmlPort and XmlBaudRate to the settings file.
            CommSettings(d, "1070", "2", "9600")
            Assert.Equal("COM2", d.Form.lblPortNum.Text)
            Assert.Equal("9600", d.Form.lblBaudRate.Text)
            Assert.Equal("2", Driver.Setting(Driver.IniFile, "XmlPort"))
            Assert.Equal("9600", Driver.Setting(Driver.IniFile, "XmlBaudRate"))
            Assert.True(d.Form.btnFunc12.Visible)

            ' The nested driver starts from the file the outer one wrote. Its Dispose restores the
            ' originals again.
            Using d2 As New Driver()
                Assert.Equal("COM2", d2.Form.lblPortNum.Text)
                Assert.Equal("9600", d2.Form.lblBaudRate.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesAndWritesTheCommonSettingsBack()
        Using d As New Driver()
            ' These values live only on the form until exit writes them to the common settings.
            d.Form.glngIni担当者 = 7
            d.Form.gstrIniCSV_WRITE_PATHLast = "kokyaku.csv"
            d.Key(Keys.F1)
            Assert.True(d.Form.IsDisposed)
            ' The staff number is written padded to five digits: 7 becomes "00007".
            Assert.Equal("00007", Driver.Setting(Driver.CommonFile, "Xml担当者"))
            Assert.Equal("kokyaku.csv", Driver.Setting(Driver.CommonFile, "XmlCSV_WRITE_PATHLast"))
            ' An unchanged setting is written back as it was.
            Assert.Equal("本店", Driver.Setting(Driver.CommonFile, "Xml名称"))
        End Using
    End Sub

    ''' <summary>MT1070.exe started by mono from a copy of this folder, whose Ini folder prepare may change; End stops the process.</summary>
    Private Shared Function StartProgram(ByVal args As String, Optional ByVal prepare As Action(Of String) = Nothing) As Process
        ' Each start runs from its own copy, so its settings changes never touch the test folder.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "mt1070run-" & Guid.NewGuid.ToString("N"))
        For Each f In IO.Directory.GetFiles(Driver.Bin, "*", IO.SearchOption.AllDirectories)
            ' The path relative to Bin, with any leading slash removed so Combine keeps it under
            ' dir.
            Dim target = IO.Path.Combine(dir, f.Substring(Driver.Bin.Length).TrimStart("/"c))
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(target))
            IO.File.Copy(f, target)
        Next
        If prepare IsNot Nothing Then prepare(IO.Path.Combine(dir, "Ini"))
        ' Mono runs the copied exe with the copy as its working directory.
        Return Process.Start(New ProcessStartInfo("mono", "MT1070.exe " & args) With {.WorkingDirectory = dir, .UseShellExecute = False})
    End Function

    <Fact>
    Public Sub SlashDEndsAtOnce()
        Using p = StartProgram("/D")
            ' With /D the program ends within 20 seconds and exits with code 0.
            Assert.True(p.WaitForExit(20000))
            Assert.Equal(0, p.ExitCode)
            IO.Directory.Delete(p.StartInfo.WorkingDirectory, True)
        End Using
    End Sub

    <Fact>
    Public Sub MissingOrUnusableSettingsStopTheStartAfterTheMessage()
        ' Deletes the program's own settings file from the copy.
        Dim missing As Action(Of String) = Sub(ini) IO.File.Delete(IO.Path.Combine(ini, "MT1070_顧客カード発行.xml"))
        Dim noLayout As Action(Of String) = Sub(ini)
                                                 Dim file = IO.Path.Combine(ini, "MT1070_顧客カード発行.xml")
                                                 Dim doc = System.Xml.Linq.XDocument.Load(file)
                                                 ' Keeps the settings file but removes its print
                                                 ' layout element.
                                                 doc.Root.Element("XmlPrint").Remove()
                                                 doc.Save(file)
                                             End Sub
        For Each prepare In {missing, noLayout}
            Using p = StartProgram("", prepare)
                ' The message box's OK button is the only window named OK; a click on it ends the program.
                Using x = Process.Start(New ProcessStartInfo("bash", "-c ""w=$(timeout 30 xdotool search --sync --name '^OK$' | head -1) && xdotool mousemove --window $w 10 10 click 1""") With {.UseShellExecute = False})
                    x.WaitForExit()
                    ' Exit code 0 means the window was found and clicked.
                    Assert.Equal(0, x.ExitCode)
                End Using
                ' The program ends once the message is dismissed. The copy is deleted after that.
                Assert.True(p.WaitForExit(20000))
                IO.Directory.Delete(p.StartInfo.WorkingDirectory, True)
            End Using
        Next
    End Sub
End Class
