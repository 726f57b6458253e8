Imports MySql.Data.MySqlClient
Imports POSMySQL.POSControl

Namespace Global.BackOfficeSettingSQL
    Public Class BackOfficeSettingSQL

        ''' <summary>
        ''' The table has no WHERE clause, so the result holds every stored row, and it is empty
        ''' when nothing has been saved yet.
        ''' </summary>
        Public Shared Function GetCancanConfigSetting(ByVal dbUtil As CDBUtil, ByVal objCnn As MySqlConnection) As DataTable
            Return dbUtil.List("SELECT Cancan_PaymentURL, Cancan_API_Key FROM CancanConfigSetting", objCnn)
        End Function

        Public Shared Sub UpdateCancanConfigSetting(ByVal dbUtil As CDBUtil, ByVal objCnn As MySqlConnection, ByVal paymentURL As String, ByVal apiKey As String)
            ' The update has no WHERE clause and so touches every row; the insert runs only when
            ' the update reports zero rows. For example, on an empty table the update returns 0
            ' and one row is inserted.
            If dbUtil.sqlExecute("UPDATE CancanConfigSetting SET Cancan_PaymentURL = @p0, Cancan_API_Key = @p1", objCnn, paymentURL, apiKey) = 0 Then
                dbUtil.sqlExecute("INSERT INTO CancanConfigSetting (Cancan_PaymentURL, Cancan_API_Key) VALUES (@p0, @p1)", objCnn, paymentURL, apiKey)
            End If
        End Sub

        Public Shared Function ListCancanPaymentSetting(ByVal dbUtil As CDBUtil, ByVal objCnn As MySqlConnection) As DataTable
            Return dbUtil.List("SELECT PayTypeID, DisplayName, PaymentGateway, Currency FROM CancanPaymentSetting ORDER BY PayTypeID", objCnn)
        End Function

        Public Shared Function GetCancanPaymentSetting(ByVal dbUtil As CDBUtil, ByVal objCnn As MySqlConnection, ByVal payTypeID As Integer) As DataTable
            ' An ID with no matching row yields an empty table rather than an error.
            Return dbUtil.List("SELECT PayTypeID, DisplayName, PaymentGateway, Currency FROM CancanPaymentSetting WHERE PayTypeID = @p0", objCnn, payTypeID)
        End Function

        Public Shared Sub UpdateCancanPaymentSetting(ByVal dbUtil As CDBUtil, ByVal objCnn As MySqlConnection, ByVal payTypeID As Integer, ByVal displayName As String, ByVal paymentGateway As String, ByVal currency As String)
            ' payTypeID is passed last, so it binds to @p3 in the WHERE clause; an unknown ID
            ' changes nothing, and no row is inserted.
            dbUtil.sqlExecute("UPDATE CancanPaymentSetting SET DisplayName = @p0, PaymentGateway = @p1, Currency = @p2 WHERE PayTypeID = @p3", objCnn, displayName, paymentGateway, currency, payTypeID)
        End Sub

    End Class
End Namespace
