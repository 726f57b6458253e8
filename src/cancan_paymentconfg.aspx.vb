Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports POSMySQL.POSControl
Imports MySql.Data.MySqlClient
Imports BackOfficeSettingSQL
Partial Public Class cancan_paymentconfg
    Inherits System.Web.UI.Page
    Dim dbUtil As New CDBUtil
    Dim objCnn As New MySqlConnection
    Dim INVC As System.Globalization.CultureInfo
    ''' <summary>
    ''' The payment type being edited; page fields reset each request, so postbacks restore it from
    ''' cancanPayTypeID.
    ''' </summary>
    Dim configPayTypeID As Integer

    Protected Sub Page_Unload(ByVal sender As Object, ByVal e As EventArgs) _
               Handles Me.Unload
        objCnn.Close()
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If CInt(User.Identity.IsAuthenticated) > 0 Then
            Return
        End If
        Try
            ' Needed on postbacks too, since cmdSubmit_Click runs after Page_Load and uses it.
            objCnn = dbUtil.EstablishConnection
            If Not Page.IsPostBack Then
                ' Initial
                Dim strPayTypeID As String
                ' A missing or non-numeric PayTypeID ends as -1; "7" gives 7, "abc" gives -1.
                If Not IsDBNull(Request.QueryString("PayTypeID")) Then
                    strPayTypeID = Request.QueryString("PayTypeID")
                Else
                    strPayTypeID = ""
                End If
                If IsNumeric(strPayTypeID) Then
                    configPayTypeID = CInt(strPayTypeID)
                Else
                    configPayTypeID = -1
                End If
                ' Kept in the hidden field so cmdSubmit_Click can recover it.
                cancanPayTypeID.Value = CStr(configPayTypeID)
                InitialCancanPaymentSetting()
            End If
        Catch ex As Exception
            Response.Write(ex.ToString)
            Response.End()
        End Try
    End Sub

    Private Sub InitialCancanPaymentSetting()
        Dim dt As DataTable
        ' With no matching row all three boxes stay blank; otherwise only the first row is used.
        dt = BackOfficeSettingSQL.BackOfficeSettingSQL.GetCancanPaymentSetting(dbUtil, objCnn, configPayTypeID)
        If dt.Rows.Count = 0 Then
            txtPayTypeName.Text = ""
            txtPaymentGateway.Text = ""
            txtCurrency.Text = ""
        Else
            ' DBNull values become empty strings, since converting DBNull to a string for Text
            ' would fail.
            If IsDBNull(dt.Rows(0)("DisplayName")) Then dt.Rows(0)("DisplayName") = ""
            If IsDBNull(dt.Rows(0)("PaymentGateway")) Then dt.Rows(0)("PaymentGateway") = ""
            If IsDBNull(dt.Rows(0)("Currency")) Then dt.Rows(0)("Currency") = ""
            txtPayTypeName.Text = dt.Rows(0)("DisplayName")
            txtPaymentGateway.Text = dt.Rows(0)("PaymentGateway")
            txtCurrency.Text = dt.Rows(0)("Currency")
        End If
        ' Encoded because the label writes its text into the page as markup.
        lblHeader.Text = "Cancan Payment Setting : " & Server.HtmlEncode(txtPayTypeName.Text)
        txtPaymentGateway.Focus()
    End Sub

    Protected Sub cmdSubmit_Click(sender As Object, e As EventArgs) Handles cmdSubmit.Click
        Dim strPaymentGateway As String, strCurrency As String
        strPaymentGateway = Trim(txtPaymentGateway.Text)
        strCurrency = Trim(txtCurrency.Text)
        ' Without this the field would still be 0, its default on this new page instance.
        configPayTypeID = CInt(cancanPayTypeID.Value)
        Try
            ' The display name, trimmed too, is saved along with gateway and currency.
            BackOfficeSettingSQL.BackOfficeSettingSQL.UpdateCancanPaymentSetting(dbUtil, objCnn, configPayTypeID, Trim(txtPayTypeName.Text), strPaymentGateway, strCurrency)
        Catch ex As Exception
            ' On failure the error text is written and no redirect happens.
            Response.Write(ex.ToString)
            Return
        End Try
        ' Success returns to the settings list, which reloads on that fresh request.
        Response.Redirect("Cancan_configsetting.aspx")
    End Sub
End Class
