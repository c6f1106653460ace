' Stands in for the Jet OLE DB provider and System.Data.OleDb on machines without them (Mono has no
' OleDb, and Jet is a Windows component). It holds only what Form1.ProcessXLSFile calls, and hands
' the reading of the Excel workbook named by the connection string on to ExcelDataReader.

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbMetaDataCollectionNames
        Public Shared ReadOnly Tables As String = "Tables"
    End Class

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Workbook As ExcelDataReader.IExcelDataReader

        Public Sub Open()
            Dim settings As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Workbook = ExcelDataReader.ExcelReaderFactory.CreateReader(IO.File.OpenRead(settings("Data Source").ToString))
        End Sub

        ' One row a worksheet, named as Jet names it: the sheet's name followed by "$".
        Public Function GetSchema(ByVal collectionName As String) As DataTable
            Dim theTables As New DataTable(collectionName)
            theTables.Columns.Add("TABLE_NAME")
            Workbook.Reset()
            Do
                theTables.Rows.Add(Workbook.Name + "$")
            Loop While Workbook.NextResult()
            Return theTables
        End Function

        Public Sub Close()
            Workbook.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Public CommandText As String
        Public Connection As OleDbConnection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        ' Reads the sheet named in "SELECT * FROM [name$]" into a new table, its first row giving
        ' the column names (HDR=YES).
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Dim text As String = SelectCommand.CommandText
            Dim name As String = text.Substring(text.IndexOf("[") + 1).TrimEnd("]"c)
            Dim workbook As ExcelDataReader.IExcelDataReader = SelectCommand.Connection.Workbook
            Dim theTable As DataTable = dataSet.Tables.Add("Table")

            workbook.Reset()
            Do While workbook.Name + "$" <> name AndAlso workbook.NextResult()
            Loop
            workbook.Read()
            Dim values(workbook.FieldCount - 1) As Object
            For i = 0 To values.Length - 1
                theTable.Columns.Add(Convert.ToString(workbook.GetValue(i)))
            Next
            While workbook.Read()
                workbook.GetValues(values)
                theTable.Rows.Add(values)
            End While
            Return theTable.Rows.Count
        End Function
    End Class

End Namespace
