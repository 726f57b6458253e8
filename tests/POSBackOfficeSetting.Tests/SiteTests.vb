Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
Imports Xunit

' Drives the pages of the site started by test.sh at http://127.0.0.1:8080/ as a browser does.
Public Class SiteTests
    ''' <summary>
    ''' Relative page names resolve against the site root, so "" requests the home page.
    ''' </summary>
    Private ReadOnly client As New HttpClient With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}

    Private Shared Function Sql(ByVal strSQL As String, ByVal ParamArray values() As Object) As Object
        Using cnn As New MySqlConnection("Server=127.0.0.1;Database=posbackoffice;Uid=posbackoffice;Pwd=posbackoffice")
            cnn.Open()
            Dim cmd As New MySqlCommand(strSQL, cnn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Function GetPage(ByVal url As String) As String
        ' Blocks on .Result, so each request finishes before the test goes on, and any status
        ' other than 200 fails the test.
        Dim response = client.GetAsync(url).Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ' The name and value of each input of a page, buttons left out.
    Private Shared Function Fields(ByVal html As String) As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        ' Attributes must use double quotes to match. A tag with no value attribute maps to "".
        ' When a name repeats, the last tag wins. Values are HTML-decoded, so A&amp;B compares as
        ' A&B.
        For Each tag As Match In Regex.Matches(html, "<input [^>]*>")
            If tag.Value.Contains("type=""submit""") Then Continue For
            Dim name = Regex.Match(tag.Value, "name=""([^""]*)""").Groups(1).Value
            form(name) = WebUtility.HtmlDecode(Regex.Match(tag.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        Return form
    End Function

    ' Opens url, posts its form back with the changed fields and the clicked button, and returns where it lands.
    Private Function PostBack(ByVal url As String, ByVal button As String, ByVal ParamArray changes() As String) As HttpResponseMessage
        Dim form = Fields(GetPage(url))
        ' changes holds name, value pairs, such as "txtCurrency", "EUR"; an odd count would index
        ' past the end.
        For i = 0 To changes.Length - 1 Step 2
            form(changes(i)) = changes(i + 1)
        Next
        ' Only the clicked button goes into the form, because Fields leaves out submit inputs, so
        ' the server can tell which button was pressed.
        form(button) = "Submit"
        ' HttpClient follows redirects by default, so the response and its RequestUri belong to
        ' the page where the post finally lands.
        Dim response = client.PostAsync(url, New FormUrlEncodedContent(form)).Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response
    End Function

    Private Shared Sub StorePayments()
        Sql("DELETE FROM CancanPaymentSetting")
        ' The NULL gateway and the <Card> and A&B values check how empty and HTML-special data is
        ' rendered.
        Sql("INSERT INTO CancanPaymentSetting VALUES (901, 'Test QR', 'GW-A', 'THB'), (902, 'Test Card', NULL, 'USD'), (903, 'Gift <Card>', 'A&B', 'THB')")
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("price_setup_products.aspx")>
    Public Sub PlainPagesOpen(ByVal url As String)
        Assert.Contains("<form method=""post""", GetPage(url))
    End Sub

    <Fact>
    Public Sub ConfigPageShowsStoredSettingsAndPayments()
        Sql("DELETE FROM CancanConfigSetting")
        Sql("INSERT INTO CancanConfigSetting VALUES ('https://pay.test/api', 'KEY-1')")
        StorePayments()
        Dim html = GetPage("Cancan_configsetting.aspx")
        Assert.Equal("https://pay.test/api", Fields(html)("txtPaymentURL"))
        Assert.Equal("KEY-1", Fields(html)("txtAPIKey"))
        ' The first cell is the row's position, 1 to 3, and not its PayTypeID, while the edit link
        ' carries 901.
        Assert.Contains("<tr><td>1</td><td>Test QR</td><td>GW-A</td><td style=""text-align: center;"">THB</td><td style=""text-align: center;""><a href=""cancan_paymentconfg.aspx?PayTypeID=901"">edit</a>", html)
        Assert.Contains("<tr><td>2</td><td>Test Card</td><td></td><td style=""text-align: center;"">USD</td>", html)
        Assert.Contains("<tr><td>3</td><td>Gift &lt;Card&gt;</td><td>A&amp;B</td>", html)
    End Sub

    <Fact>
    Public Sub PaymentPageShowsOnePaymentAndEmptyFormForNoNumber()
        StorePayments()
        Dim html = GetPage("cancan_paymentconfg.aspx?PayTypeID=901")
        Assert.Contains("Cancan Payment Setting : Test QR</span>", html)
        Assert.Equal({"Test QR", "GW-A", "THB"}, {Fields(html)("txtPayTypeName"), Fields(html)("txtPaymentGateway"), Fields(html)("txtCurrency")})
        ' "x901" is not a number, so the page should show an empty form whose hidden
        ' cancanPayTypeID is -1.
        html = GetPage("cancan_paymentconfg.aspx?PayTypeID=x901")
        Assert.Contains("Cancan Payment Setting : </span>", html)
        Assert.Equal({"", "", "-1"}, {Fields(html)("txtPayTypeName"), Fields(html)("txtPaymentGateway"), Fields(html)("cancanPayTypeID")})
        Assert.Contains("Cancan Payment Setting : Gift &lt;Card&gt;</span>", GetPage("cancan_paymentconfg.aspx?PayTypeID=903"))
        ' A failed load shows the error and no form that would store blanks over the payment.
        Sql("RENAME TABLE CancanPaymentSetting TO CancanPaymentSettingAway")
        Try
            html = GetPage("cancan_paymentconfg.aspx?PayTypeID=901")
        Finally
            Sql("RENAME TABLE CancanPaymentSettingAway TO CancanPaymentSetting")
        End Try
        Assert.Contains("CancanPaymentSetting' doesn't exist", html)
        Assert.DoesNotContain("cmdSubmit", html)
    End Sub

    <Fact>
    Public Sub EditLinkSubmitStoresPaymentAndReturnsToConfigPage()
        StorePayments()
        ' The link is taken from the rendered list rather than built by hand, so the test also
        ' checks the URL the page produces.
        Dim link = Regex.Match(GetPage("Cancan_configsetting.aspx"), "href=""([^""]*PayTypeID=902)""").Groups(1).Value
        ' The spaces around " GW-B " are expected to be trimmed before the value is stored and
        ' shown.
        Dim response = PostBack(link, "cmdSubmit", "txtPaymentGateway", " GW-B ", "txtCurrency", "EUR")
        Assert.Equal("/Cancan_configsetting.aspx", response.RequestMessage.RequestUri.AbsolutePath)
        Assert.Contains("<td>Test Card</td><td>GW-B</td><td style=""text-align: center;"">EUR</td>", response.Content.ReadAsStringAsync().Result)
        Assert.Equal("Test Card|GW-B|EUR", CStr(Sql("SELECT CONCAT_WS('|', DisplayName, PaymentGateway, Currency) FROM CancanPaymentSetting WHERE PayTypeID = 902")))
    End Sub

    <Fact>
    Public Sub UpdateConfigStoresSettingsWithOrWithoutARow()
        Sql("DELETE FROM CancanConfigSetting")
        ' With the table emptied first, the update affects no rows, so this post exercises the
        ' insert path.
        Dim html = PostBack("Cancan_configsetting.aspx", "cmdUpdateConfig", "txtPaymentURL", " https://pay.test/new ", "txtAPIKey", "KEY-2").Content.ReadAsStringAsync().Result
        Assert.Equal("https://pay.test/new", Fields(html)("txtPaymentURL"))
        Assert.Equal("KEY-2", Fields(html)("txtAPIKey"))
        ' The second post goes through the update path on the existing row. The count of 1 below
        ' shows that it did not insert a second row, and the URL kept from the first post confirms
        ' that untouched fields are sent back unchanged.
        PostBack("Cancan_configsetting.aspx", "cmdUpdateConfig", "txtAPIKey", "")
        html = GetPage("Cancan_configsetting.aspx")
        Assert.Equal("https://pay.test/new", Fields(html)("txtPaymentURL"))
        Assert.Equal("", Fields(html)("txtAPIKey"))
        Assert.Equal(1L, CLng(Sql("SELECT COUNT(*) FROM CancanConfigSetting")))
    End Sub
End Class
