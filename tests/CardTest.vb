''' <summary>Card reader: issue, reissue, read, eject and a port without a reader, with stubs/pcardrw32.c.</summary>
Public Class CardTest

    ''' <summary>
    ''' Today's date as yyyyMMdd, the form used by the issue-date item on the card and by the NYUKAI
    ''' column in KMF.
    ''' </summary>
    Private Shared ReadOnly Today As String = Now.ToString("yyyyMMdd")

    <Fact>
    Public Sub NewIssueWritesNumberedCardsAndRegistersThem()
        ' After Reset, company 1's largest customer number is 41, so the form starts item 1 at
        ' 00042.
        Kmf.Reset()
        Using d As New Driver()
            d.Form.txt枚数.Text = "3"
            d.InsertCard("1")
            d.InsertCard("2")
            d.InsertCard("3")
            ' Four cards are inserted for a count of three, so the run must stop after three
            ' writes and not because the reader ran out of cards.
            d.InsertCard("4")
            d.Run()
            Dim cards = d.CardsOut()
            Assert.Equal(3, cards.Length)
            For i = 0 To 2
                ' The customer numbers are 42, 43 and 44, each formatted to five digits, for
                ' example 42 becomes "00042".
                Dim code = (42 + i).ToString("00000")
                ' The track holds item 1 (five digits), "000000", the issue date, "00000000", "01"
                ' and "0000", padded to 69 characters. The print part follows after a line feed
                ' and "P:".
                Assert.StartsWith("T2:" & (code & "000000" & Today & "00000000" & "01" & "0000").PadRight(69) & vbLf & "P:", cards(i))
                ' The print part carries the same customer code between the escape sequences
                ' shown.
                Assert.Contains(ChrW(&H1B) & "e2" & code & ChrW(&H1B) & "X40", cards(i))
                Assert.Contains("発行日 " & Now.ToString("yyyy/MM/dd"), cards(i))
            Next
            Assert.Equal("3", d.Form.lbl枚数.Text)
            ' Each issued card adds a KMF row for company 1 with the issued memo and today's join
            ' date. The aggregate lists their CCDs in ascending order.
            Assert.Equal("42,43,44", Kmf.Query("SELECT string_agg(CCD::text, ',' ORDER BY CCD) FROM KMF WHERE KAISYA = 1 AND MEMO = 'カード発行済' AND NYUKAI = " & Today))
            Assert.Empty(d.Messages)

            ' An empty count writes one card.
            d.Form.txt枚数.Text = ""
            ' 00050 is not in KMF, so the single card is written from that number.
            d.Form.txtDataItem1.Text = "00050"
            d.InsertCard("5")
            d.Run()
            Assert.Equal(4, d.CardsOut().Length)
            Assert.StartsWith("T2:00050", d.CardsOut()(3))
            Assert.Equal("1", d.Form.lbl枚数.Text)

            ' The run stops after 99999: the next number would not fit item 1.
            d.Form.txt枚数.Text = "2"
            ' 99999 is the widest five-digit code. Its card is written, and the next card would
            ' need 100000, which has six digits.
            d.Form.txtDataItem1.Text = "99999"
            d.InsertCard("6")
            d.InsertCard("7")
            d.Run()
            ' Five cards in total: one from this run plus the four written earlier. Card 7 stays
            ' in the reader.
            Assert.Equal(5, d.CardsOut().Length)
            Assert.Equal({"次の顧客 コード:は 桁数オーバーになります            処理を中止します"}, d.Messages)
            ' The count label shows only the cards written before the stop.
            Assert.Equal("1", d.Form.lbl枚数.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReissueWritesTheCustomersCardWithoutANewRow()
        Kmf.Reset()
        Using d As New Driver()
            ' F5 selects reissue. Enter on item 1 moves focus to the lookup button, and its click
            ' loads customer 12 from KMF.
            d.Key(Keys.F5)
            d.Form.txtDataItem1.Text = "12"
            d.Key(Keys.Enter, d.Form.txtDataItem1)
            d.Form.btnKMF.PerformClick()
            d.InsertCard("1")
            d.InsertCard("2")
            d.Run()
            ' Reissue writes a single card even though two are inserted.
            Assert.Equal(1, d.CardsOut().Length)
            Dim card = d.CardsOut()(0)
            ' The track carries the stored join date and last-visit date from KMF instead of
            ' today's date.
            Assert.StartsWith("T2:" & "00012" & "001234" & "20190401" & "20261201" & "01" & "0000", card)
            Assert.Contains("ポイント   1,234点", card)
            Assert.Contains("来店日 2026/12/01", card)
            ' 41 company-1 rows plus 21 company-2 rows from Reset make 62, so reissue added no
            ' row.
            Assert.Equal("62", Kmf.Query("SELECT COUNT(*) FROM KMF"))
        End Using
    End Sub

    <Fact>
    Public Sub ReadShowsTheCardAndPutsItOut()
        ' With the customer-master link off, the form needs no database.
        Using d As New Driver("Xml顧客マスター連動=0")
            Dim f = d.Form
            f.txtDataItem1.Text = "00077"
            f.txtDataItem2.Text = "000321"
            d.InsertCard("1")
            d.Run()
            ' The card just written is moved back into the in folder as card "1", so the read run
            ' can read it.
            Dim written = IO.Directory.GetFiles(IO.Path.Combine(d.Cards, "COM1", "out"))(0)
            IO.File.Move(written, IO.Path.Combine(d.Cards, "COM1", "in", "1"))

            d.Key(Keys.F7)
            Assert.Equal("", f.txtDataItem1.Text)
            ' A read run does not end by itself. Watch presses F3 once the read card has been put
            ' out into the out folder.
            d.StopWhen = Function() d.CardsOut().Length = 1
            d.Run()
            Assert.Equal({"00077", "000321", Today, "00000000", "01", "0000"},
                         {f.txtDataItem1.Text, f.txtDataItem2.Text, f.txtDataItem3.Text, f.txtDataItem4.Text, f.txtDataItem5.Text, f.txtDataItem6.Text})
            Assert.True(f.btnFunc12.Visible)
            Assert.Empty(d.Messages)

            ' Track data far shorter than the 69-character record is rejected, and the message
            ' gives its length.
            d.InsertCard("2", "T2:123" & vbLf)
            d.StopWhen = Function() d.CardsOut().Length = 2
            ' The run waits for this second card to reach out, so a rejected card is still put
            ' out.
            d.Run()
            Assert.Equal({"カードデータの桁数が不正です。　桁数 = 4"}, d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub EjectPutsTheCardOutAndEndsTheRun()
        Using d As New Driver("Xml顧客マスター連動=0")
            d.InsertCard("1", "T2:kept" & vbLf)
            Dim started = Now
            d.Key(Keys.F9)
            ' The ejected card arrives unchanged, so eject writes nothing to it.
            Assert.Equal({"T2:kept" & vbLf}, d.CardsOut())
            ' The 20-second bound shows that F9 does not wait for Run's 60-second fallback.
            Assert.True(Now < started.AddSeconds(20))
            Assert.True(d.Form.btnFunc12.Visible)
            ' No card was issued, so the count stays 0.
            Assert.Equal("0", d.Form.lbl枚数.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PortWithoutAReaderIsReportedAndTheFormStaysUsable()
        ' The driver creates only a COM1 folder, so opening port 2 fails.
        Using d As New Driver("Xml顧客マスター連動=0", "XmlPort=2")
            d.InsertCard("1")
            d.Run()
            Assert.Equal({"通信ポートのオープンエラー " & vbCrLf & "ＣＯＭポートを確認して下さい"}, d.Messages)
            Assert.Empty(d.CardsOut())
            Assert.True(d.Form.btnFunc12.Visible)
            ' After the open error the form still answers mode keys.
            d.Key(Keys.F7)
            Assert.Equal("[カード読取]", d.Form.lbl処理区分.Text)
        End Using
    End Sub
End Class
