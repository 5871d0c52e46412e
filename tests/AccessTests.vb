''' <summary>
''' Runs clsAccess against a temporary SQLite file over ODBC; xUnit creates an instance per test, so
''' each test's constructor seeds a fresh Drawings table with A, a blank, NULL and B.
''' </summary>
Public Class AccessTests
    Private ReadOnly db As New BatchPlotDWG.clsAccess With {.ConnectionString = "Driver=SQLite3;Database=" & IO.Path.GetTempFileName()}

    Public Sub New()
        Using cn As New Data.Odbc.OdbcConnection(db.ConnectionString)
            cn.Open()
            Call New Data.Odbc.OdbcCommand("CREATE TABLE Drawings(Name TEXT);INSERT INTO Drawings VALUES('A'),(''),(NULL),('B')", cn).ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Sub GetMDBdata()
        Dim t = db.GetMDBdata("Drawings", "Name")
        Assert.Equal("Drawings", t.TableName)
        ' Expecting only A and B means blank and NULL names must be dropped.
        Assert.Equal({"A", "B"}, t.Select().Select(Function(r) r(0)))
        Assert.Null(db.GetMDBdata("Missing", "Name"))
    End Sub

    <Fact>
    Sub GetSchemaFromAccessMDB()
        Assert.Equal("Drawings", CStr(db.GetSchemaFromAccessMDB("Tables", Nothing).Rows(0)("TABLE_NAME")))
        ' The third restriction slot filters columns by table name.
        Assert.Equal("Name", CStr(db.GetSchemaFromAccessMDB("Columns", {Nothing, Nothing, "Drawings"}).Rows(0)("COLUMN_NAME")))
        Assert.Null(db.GetSchemaFromAccessMDB("Missing", Nothing))
    End Sub
End Class
