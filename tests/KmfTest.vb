''' <summary>Customer master KMF on PostgreSQL: next number at start and F11, lookup for reissue.</summary>
Public Class KmfTest

    <Fact>
    Public Sub StartPutsTheNextCustomerNumberIntoItem1()
        Kmf.Reset()
        Using d As New Driver()
            ' Captured during Load, while the maximum is still being fetched.
            Assert.Equal("顧客番号の最大値を取得中・・・　しばらくお待ちください", d.LoadMessage)
            ' Company 1's largest CCD after Reset is 41, so item 1 is 41 + 1 padded to five
            ' digits.
            Assert.Equal("00042", d.Form.txtDataItem1.Text)
            Assert.Equal("00042", d.Form.txtPrint1.Text)
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub UnreachableDatabaseIsReportedAndTheWindowStillOpens()
        ' The connection string points at port 1, so opening the connection fails.
        Using d As New Driver("Xmlオラクル=Host=localhost;Port=1;Database=mt1070;Username=mt1070;Password=mt1070")
            Assert.Equal({"データベースに接続できませんでした。"}, d.Messages)
            Assert.True(d.Form.Visible)
            ' Without a maximum from the database, item 1 falls back to 00001.
            Assert.Equal("00001", d.Form.txtDataItem1.Text)
            d.Key(Keys.F11)
            ' F11 and the reissue lookup report their failures in the message label, not in a
            ' message box.
            Assert.Equal(" 現在の顧客番号の取得に失敗しました。", d.Form.lblMessage.Text)
            d.Key(Keys.F5)
            d.Form.btnKMF.PerformClick()
            Assert.Equal("データベース接続に失敗しました。", d.Form.lblMessage.Text)
        End Using
    End Sub

    <Fact>
    Public Sub F11ShowsTheLargestCustomerNumberOfTheCompany()
        Kmf.Reset()
        Using d As New Driver()
            ' The old value of item 1 is irrelevant, because F11 replaces it.
            d.Form.txtDataItem1.Text = "00005"
            d.Key(Keys.F11)
            ' Company 2's larger numbers, 100 to 120, are not counted.
            Assert.Equal("現在の顧客番号の最大値は 41  です。", d.Form.lblMessage.Text)
            Assert.Equal("00042", d.Form.txtDataItem1.Text)

            ' A new company-1 maximum of 57 makes the next number 58.
            Kmf.Execute("INSERT INTO KMF (KAISYA, CD, CCD) VALUES (1, 57, 57)")
            d.Key(Keys.F11)
            Assert.Equal("現在の顧客番号の最大値は 57  です。", d.Form.lblMessage.Text)
            Assert.Equal("00058", d.Form.txtDataItem1.Text)

            ' A maximum wider than item 1 is reported and item 1 is left alone.
            Kmf.Execute("INSERT INTO KMF (KAISYA, CD, CCD) VALUES (1, 123456, 123456)")
            d.Key(Keys.F11)
            Assert.Single(d.Messages)
            Assert.EndsWith("顧客 コード:の桁数を超えています。", d.Messages(0))
            Assert.Equal("00058", d.Form.txtDataItem1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReissueLooksTheCustomerUp()
        Kmf.Reset()
        Using d As New Driver()
            Dim f = d.Form
            d.Key(Keys.F5)
            ' Entered as "12". The lookup pads it to 00012.
            f.txtDataItem1.Text = "12"
            ' In reissue mode, Enter on item 1 moves focus to the lookup button.
            d.Key(Keys.Enter, f.txtDataItem1)
            Assert.Same(f.btnKMF, f.ActiveControl)
            f.btnKMF.PerformClick()
            ' POINT 1234 fills item 2 as six digits. Items 3 and 4 take NYUKAI and UDATE as
            ' stored.
            Assert.Equal({"00012", "001234", "20190401", "20261201"}, {f.txtDataItem1.Text, f.txtDataItem2.Text, f.txtDataItem3.Text, f.txtDataItem4.Text})
            Assert.Equal("山田 花子", f.lblKMF_NM.Text)
            ' Print lines show dates with slashes and points with a thousands separator.
            Assert.Equal({"00012", "発行日 2019/04/01", "来店日 2026/12/01", "ポイント   1,234点"}, {f.txtPrint1.Text, f.txtPrint2.Text, f.txtPrint3.Text, f.txtPrint5.Text})
            Assert.True(f.btnFunc12.Visible)
            Assert.Empty(d.Messages)

            ' 99 is not in KMF.
            f.txtDataItem1.Text = "99"
            f.btnKMF.PerformClick()
            Assert.Equal({"顧客 コード: 99 は登録データにありません。"}, d.Messages)
            ' A failed lookup clears item 2.
            Assert.Equal("", f.txtDataItem2.Text)
        End Using
    End Sub
End Class
