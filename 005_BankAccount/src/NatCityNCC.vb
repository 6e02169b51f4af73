' Reads a fixed-layout bank statement spreadsheet over OLE DB and builds transaction rows from set
' column positions, with no mapping file. The first worksheet of a temporary copy is loaded into a
' DataSet, each row is turned into a deposit or check with a composite memo, and the finished
' table is handed back through bankTranTable.
Imports System.IO
Imports System.Data.OleDb
Imports VelvoTix.CommonClasses.CommonTables
Imports VelvoTix.CommonClasses
Imports System.Reflection

Public Module NatCityNCC

    ''' <summary>
    ''' Builds rows in a local table and assigns it to bankTranTable only after the loop, so the
    ''' caller's table is replaced, not appended to, and stays untouched if the sheet cannot be
    ''' read.
    ''' </summary>
    Public Sub _ParseNatCityNCCFile(ByVal iFileName As String, ByRef iAcctName As String,
                                ByRef bankTranTable As BankTransactionsDataTable,
                                ByRef oStartDate As DateTime, ByRef oEndDate As DateTime)
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)

        ' The copy is named .xls whatever the source extension, matching the Jet 4.0 Excel 8.0
        ' connection below.
        Dim tempfile As String = Path.GetDirectoryName(iFileName) & "\temp" & DateTime.Now.Second & Guid.NewGuid().ToString("N") & ".xls"
        Dim cnn As OleDbConnection = Nothing

        Try

            Dim dm As String
            Dim sql As String
            Dim cmd As OleDbCommand
            Dim ds As New DataSet
            Dim dt As New DataTable

            File.Copy(iFileName, tempfile)
            dm = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                 "Data Source=" & tempfile & ";" &
                 "Extended Properties='Excel 8.0;HDR=No;IMEX=1'"

            cnn = New OleDbConnection(dm)
            cnn.Open()

            dt = cnn.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

            If dt.Rows.Count > 1 Then
                MsgBox("There is more than one worksheet in the excel file.  Only the first worksheet will be read.", MsgBoxStyle.Exclamation, "Read Excel File")
            End If

            sql = "SELECT * FROM [" & dt.Rows(0)("Table_Name").ToString & "]"

            cmd = New OleDbCommand(sql, cnn)
            Dim da As New OleDbDataAdapter(sql, cnn)

            da.Fill(ds)

            cnn.Close()

            Dim currentRow As Integer
            Dim dr As DataRow
            Dim bankTable As New BankTransactionsDataTable
            oStartDate = #1/1/2100#
            oEndDate = #1/1/1900#
            Dim oRow As BankTransactionsRow

            ' Every row starts at index 0 and is added without a zero-amount or date check; a row
            ' that throws, such as a header line whose amount column holds text, is logged and
            ' skipped.
            For currentRow = 0 To ds.Tables(0).Rows.Count - 1
                Try
                    dr = ds.Tables(0).Rows(currentRow)
                    oRow = bankTable.NewBankTransactionsRow()

                    oRow.Amount = 0
                    oRow.RefNo = ""
                    oRow.TranDate = "1/1/1900"
                    oRow.Name = ""
                    oRow.Delete = False
                    oRow.Status = "Unmatched"
                    oRow.BankAcct = iAcctName
                    oRow.TxnID = ""

                    'Col 7 is Credit/Debit, 6 is Amount Col 0-Trans Date, 4, 5 Memo
                    If dr(7).ToString.Equals("CR") Then
                        oRow.Amount = dr(6)
                        oRow.TranType = "Deposit"
                    Else
                        ' Any marker other than CR counts as a debit, e.g. an amount of 100
                        ' becomes -100 typed Check.
                        oRow.Amount = dr(6) * -1
                        oRow.TranType = "Check"
                    End If
                    oRow.TranDate = dr(0)
                    If (oRow.TranDate < oStartDate) Then oStartDate = oRow.TranDate
                    If (oRow.TranDate > oEndDate) Then oEndDate = oRow.TranDate
                    ' Joins columns 4, 5, 9, 10 and 11 with commas; empty cells leave empty slots,
                    ' e.g. "A,,B,,".
                    oRow.Memo = dr(4).ToString & "," & dr(5).ToString & "," & dr(9).ToString & "," & dr(10).ToString & "," & dr(11).ToString

                    bankTable.AddBankTransactionsRow(oRow)
                Catch ex As Exception
                    Logger.log.Error("Error parsing transaction", ex)
                End Try
            Next

            bankTranTable = bankTable

        Catch ex As Exception
            Logger.log.Error("Error reading excel file.", ex)
        Finally
            If cnn IsNot Nothing Then cnn.Close()
            File.Delete(tempfile)
        End Try

        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
    End Sub


End Module
