''' <summary>
''' Reads rows and schema information from an Access database through the inherited GetDataSet and
''' GetSchema members, returning a DataTable. Each function catches any exception, passes it to
''' Base.clsError.FormatErrorText and returns Nothing.
''' </summary>
Public Class clsAccess
	Inherits Base.Business.BusinessObject
    'Hàm lấy dữ liệu từ bảng trong CSDL Access
    Public Function GetMDBdata(ByRef sAccessTableName As String, ByRef sAccessFieldName As String) As System.Data.DataTable
        Dim sSQL As String
        ' Each name is wrapped in brackets with every "]" doubled, so table "a]b" becomes [a]]b]
        ' and cannot close the identifier early; the WHERE clause skips rows whose field equals an
        ' empty string.
        sSQL = " SELECT " _
                & " [" & Replace(sAccessFieldName, "]", "]]") & "] " _
                & " FROM " _
                & " [" & Replace(sAccessTableName, "]", "]]") & "] " _
                & " WHERE " _
                & " [" & Replace(sAccessFieldName, "]", "]]") & "] <> '' "

        TableName = sAccessTableName
        Try
            If (GetDataSet(sSQL) IsNot Nothing) Then
                ' GetDataSet is called again here, so the query runs a second time to produce the
                ' returned table.
                Return GetDataSet(sSQL).Tables(0)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' Display error message.
            Base.clsError.FormatErrorText(ex, "")
            Return Nothing
        End Try

    End Function

    'Hàm lấy thông tin từ Schema trong file MDB
    Public Function GetSchemaFromAccessMDB(ByRef sCollectionName As String, _
                                            ByRef sRestrictions() As String) As System.Data.DataTable

        Try
            ' Callers must check for Nothing, since failures are reported only through
            ' FormatErrorText.
            Return GetSchema(sCollectionName, sRestrictions)
        Catch ex As Exception
            ' Display error message.
            Base.clsError.FormatErrorText(ex, "")
            Return Nothing
        End Try

    End Function

End Class
