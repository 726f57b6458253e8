Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports POSMySQL.POSControl
Imports MySql.Data.MySqlClient
Imports BackOfficeSettingSQL
Partial Public Class Cancan_configsetting
    Inherits System.Web.UI.Page
    Dim dbUtil As New CDBUtil
    ''' <summary>
    ''' Replaced in Page_Load by EstablishConnection's result; Page_Unload closes whatever this
    ''' holds, even the unopened initial object.
    ''' </summary>
    Dim objCnn As New MySqlConnection
    Dim INVC As System.Globalization.CultureInfo


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If CInt(User.Identity.IsAuthenticated) > 0 Then
            Return
        End If
        Try
            ' Opened on postbacks too, because the click handler runs after Page_Load and uses
            ' this connection.
            objCnn = dbUtil.EstablishConnection
            If Not Page.IsPostBack Then
                ' Initial
                InitialCancanConfigSetting()
            End If
        Catch ex As Exception
            ' Response.End stops the page after the exception text, so no form is rendered.
            Response.Write(ex.ToString)
            Response.End()
        End Try
    End Sub

    Protected Sub Page_Unload(ByVal sender As Object, ByVal e As EventArgs) _
                Handles Me.Unload
        objCnn.Close()
    End Sub

    ''' <summary>
    ''' Called only on the first, non-postback load, and fills both the config boxes and the payment
    ''' table.
    ''' </summary>
    Private Sub InitialCancanConfigSetting()
        Dim dt As DataTable
        ' Only the first row is read; with none, both boxes stay blank.
        dt = BackOfficeSettingSQL.BackOfficeSettingSQL.GetCancanConfigSetting(dbUtil, objCnn)
        If dt.Rows.Count = 0 Then
            txtPaymentURL.Text = ""
            txtAPIKey.Text = ""
        Else
            ' DBNull values become empty strings first, since converting DBNull to a string for
            ' Text would fail.
            If IsDBNull(dt.Rows(0)("Cancan_PaymentURL")) Then dt.Rows(0)("Cancan_PaymentURL") = ""
            If IsDBNull(dt.Rows(0)("Cancan_API_Key")) Then dt.Rows(0)("Cancan_API_Key") = ""
            txtPaymentURL.Text = dt.Rows(0)("Cancan_PaymentURL")
            txtAPIKey.Text = dt.Rows(0)("Cancan_API_Key")

        End If

        Dim i As Integer
        Dim strBuild As New System.Text.StringBuilder
        strBuild.Append("<table class=""report"" border=""1"" cellspacing=""0"" style=""border-collapse:collapse;"" width=""100%"" >")
        strBuild.Append("<tr><th></th><th>Payment Name</th><th>Payment Gateway</th><th>Currency</th><th></th></tr>")
        dt = BackOfficeSettingSQL.BackOfficeSettingSQL.ListCancanPaymentSetting(dbUtil, objCnn)
        ' Rows are numbered from 1, so the third payment setting shows 3 in its first cell.
        For i = 0 To dt.Rows.Count - 1
            If IsDBNull(dt.Rows(i)("DisplayName")) Then dt.Rows(i)("DisplayName") = ""
            If IsDBNull(dt.Rows(i)("PaymentGateway")) Then dt.Rows(i)("PaymentGateway") = ""
            If IsDBNull(dt.Rows(i)("Currency")) Then dt.Rows(i)("Currency") = ""
            strBuild.Append("<tr><td>" & CStr(i + 1) & "</td>")
            ' Text columns are HTML-encoded before going into the markup.
            strBuild.Append("<td>" & Server.HtmlEncode(dt.Rows(i)("DisplayName")) & "</td>")
            strBuild.Append("<td>" & Server.HtmlEncode(dt.Rows(i)("PaymentGateway")) & "</td>")
            strBuild.Append("<td style=""text-align: center;"">" & Server.HtmlEncode(dt.Rows(i)("Currency")) & "</td>")
            ' The edit link carries the row's PayTypeID, which cancan_paymentconfg reads on its
            ' first load.
            strBuild.Append("<td style=""text-align: center;""><a href=""cancan_paymentconfg.aspx?PayTypeID=" & dt.Rows(i)("PayTypeID") & """>edit</a></td>")
            strBuild.Append("</td>")
            strBuild.Append("</tr>")
        Next
        strBuild.Append("</table>")

        spPaymentConfig.InnerHtml = strBuild.ToString

    End Sub

    Protected Sub cmdUpdateConfig_Click(sender As Object, e As EventArgs) Handles cmdUpdateConfig.Click
        Dim strPaymentURL As String, strAPIKey As String
        ' Both values are trimmed, so "  abc " is saved as "abc".
        strPaymentURL = Trim(txtPaymentURL.Text)
        strAPIKey = Trim(txtAPIKey.Text)
        Try
            BackOfficeSettingSQL.BackOfficeSettingSQL.UpdateCancanConfigSetting(dbUtil, objCnn, strPaymentURL, strAPIKey)
        Catch ex As Exception
            Response.Write(ex.ToString)
            Return
        End Try
        ' The redirect makes a fresh non-postback request, so Page_Load reloads the saved values.
        Response.Redirect("Cancan_configsetting.aspx")
    End Sub

End Class
