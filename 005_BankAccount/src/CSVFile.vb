Imports System.IO
Imports System.Reflection
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonTables

''' <summary>
''' Reads delimited and fixed-width text files through a format file (the ExcelCSVMapping XML that
''' ReadFileFormat loads), the way ExcelFile reads spreadsheets: each cell is addressed by its
''' mapping's "cN" column name and copied by SetQBData / SetGenericQBData.
''' </summary>
Public Module CSVFile

    Public Sub _ParseCSVFile(ByVal iFileName As String, ByRef iAcctName As String, ByRef bankTable As BankTransactionsDataTable,
                             ByRef oStartDate As DateTime, ByRef oEndDate As DateTime, formatfile As String)
        ParseBankRows(iFileName, Nothing, iAcctName, bankTable, oStartDate, oEndDate, formatfile, "Deposit", "Check")
    End Sub

    Public Sub _CCParseCSVFile(ByVal iFileName As String, ByRef iAcctName As String, ByRef bankTable As BankTransactionsDataTable,
                               ByRef oStartDate As DateTime, ByRef oEndDate As DateTime, formatfile As String)
        ParseBankRows(iFileName, Nothing, iAcctName, bankTable, oStartDate, oEndDate, formatfile, "CC Credit", "CC")
    End Sub

    ''' <summary>
    ''' As ExcelFile._PaymentParseExcelFile: Account, not BankAcct, takes the account name, every row
    ''' is a "Payment", and rows are kept on amount alone.
    ''' </summary>
    Public Sub _PaymentParseCSVFile(ByVal iFileName As String, ByRef iAcctName As String, ByRef bankTable As BankTransactionsDataTable,
                                    ByRef oStartDate As DateTime, ByRef oEndDate As DateTime, formatfile As String)
        ParseBankRows(iFileName, Nothing, iAcctName, bankTable, oStartDate, oEndDate, formatfile, "Payment", "Payment")
    End Sub

    ''' <summary>
    ''' Fills any typed table (bank transactions, payments) through SetGenericQBData, which drops a
    ''' row that has no date or a failing column, then applies the format's consolidation. The table
    ''' is ByRef because consolidation hands back a new table.
    ''' </summary>
    Public Sub GenericParseCSVFile(ByVal iFileName As String, ByRef table As DataTable, formatfile As String)
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)
        Try
            Dim tm As TranMappings.ExcelCSVMappingDataTable = ReadFileFormat(formatfile)
            Dim negativeAmt As Boolean = False
            Dim data As DataTable = ReadRows(iFileName, tm, formatfile, negativeAmt)
            For Each dr As DataRow In data.Rows
                Dim aRow As DataRow = table.NewRow()
                SetGenericQBData(aRow, dr, tm)
                If aRow IsNot Nothing Then
                    If negativeAmt And table.Columns.Contains("Amount") Then
                        If Not IsDBNull(aRow("Amount")) Then aRow("Amount") = -CDec(aRow("Amount"))
                    End If
                    table.Rows.Add(aRow)
                End If
            Next
            ConsolidateGenericData(tm, table)
        Catch ex As Exception
            Logger.log.Error("Error reading CSV file.", ex)
        End Try
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Fixed-width statement: a column mapping "cN" is the field that starts at character N, and its
    ''' MaxLength is the field's width (to the end of the line without one). Every non-blank line is
    ''' one record; the rows then follow the bank CSV rules.
    ''' </summary>
    Public Sub ParseFixedField(ByVal iFileName As String, ByRef bankTable As BankTransactionsDataTable, formatfile As String)
        Dim lines As New DataTable
        Try
            Dim tm As TranMappings.ExcelCSVMappingDataTable = ReadFileFormat(formatfile)
            For Each line As String In File.ReadAllLines(iFileName)
                If line.Trim().Length = 0 Then Continue For
                Dim cells As New Dictionary(Of Integer, String)
                For Each formatrow As TranMappings.ExcelCSVMappingRow In tm.Rows
                    If String.IsNullOrEmpty(formatrow("MappingName").ToString) And Not String.IsNullOrEmpty(formatrow("ColumnName").ToString) Then
                        For Each columnname In formatrow("ColumnName").ToString.Split(",")
                            Dim start As Integer = Integer.Parse(columnname.Trim().Substring(1))
                            Dim width As Integer = If(String.IsNullOrEmpty(formatrow("MaxLength").ToString), line.Length, CInt(formatrow("MaxLength")))
                            If start <= line.Length Then cells(start - 1) = Mid(line, start, width).Trim()
                        Next
                    End If
                Next
                If cells.Count = 0 Then Continue For
                While lines.Columns.Count <= cells.Keys.Max()
                    lines.Columns.Add("F" & (lines.Columns.Count + 1))
                End While
                Dim dr As DataRow = lines.NewRow()
                For Each cell In cells
                    dr(cell.Key) = cell.Value
                Next
                lines.Rows.Add(dr)
            Next
        Catch ex As Exception
            Logger.log.Error("Error reading fixed field file.", ex)
            Return
        End Try
        ParseBankRows(Nothing, lines, "", bankTable, Date.MaxValue, Date.MinValue, formatfile, "Deposit", "Check")
    End Sub

    ''' <summary>
    ''' Loads the mapping XML into the typed table. A read failure is logged and rethrown to the
    ''' caller.
    ''' </summary>
    Public Function ReadFileFormat(filename As String) As TranMappings.ExcelCSVMappingDataTable
        Dim tm As New TranMappings.ExcelCSVMappingDataTable
        Try
            tm.ReadXml(filename)
        Catch excep As Exception
            Logger.log.Error("Error occurred reading mappings file.  Exception: " + excep.Message)
            Throw
        End Try
        Return tm
    End Function

    ''' <summary>
    ''' Reads the file's cells (SmartXLS) unless given, drops the header rows (two-row start for a
    ''' "_Y" format, as ExcelFile, or the format's HeaderRows), then the rows that fail the format's
    ''' ValidationColumn and, when several bank accounts are in the file, the accounts not picked.
    ''' </summary>
    Private Function ReadRows(ByVal iFileName As String, ByVal tm As TranMappings.ExcelCSVMappingDataTable, formatfile As String, ByRef negativeAmt As Boolean, Optional ByVal data As DataTable = Nothing) As DataTable
        If data Is Nothing Then
            Dim workbook As New SmartXLS.WorkBook()
            workbook.readCSV(iFileName)
            data = workbook.ExportDataTable()
        End If
        ' startRow is 1-based: the first data row.
        Dim startRow As Integer = If(formatfile.EndsWith("_Y.evretix"), 2, 1)
        GetFileFormatValues(tm, negativeAmt, startRow)
        For i As Integer = 1 To Math.Min(startRow - 1, data.Rows.Count)
            data.Rows.RemoveAt(0)
        Next
        RemoveInvalidRows(tm, data)
        FilterBankAccounts(tm, data)
        Return data
    End Function

    ''' <summary>
    ''' One BankTransactionsRow per file row with ExcelFile's defaults and rules: ReverseAmount flips
    ''' the sign; a positive or zero amount takes creditType and a negative one debitType (a bank
    ''' import keeps a TranType set by the mapping); a RefNo of "0" is cleared, leading zeros are
    ''' stripped and the last 11 characters kept; rows without an amount, or (but for payments)
    ''' without a date, are dropped. oStartDate and oEndDate come back as the earliest and latest
    ''' dates kept. Failures are logged, not rethrown.
    ''' </summary>
    Private Sub ParseBankRows(ByVal iFileName As String, ByVal data As DataTable, ByVal iAcctName As String, ByVal bankTable As BankTransactionsDataTable,
                              ByRef oStartDate As DateTime, ByRef oEndDate As DateTime, formatfile As String, creditType As String, debitType As String)
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)
        Dim isPayment As Boolean = debitType = "Payment"
        Try
            Dim tm As TranMappings.ExcelCSVMappingDataTable = ReadFileFormat(formatfile)
            Dim negativeAmt As Boolean = False
            data = ReadRows(iFileName, tm, formatfile, negativeAmt, data)

            oStartDate = #1/1/2100#
            oEndDate = #1/1/1900#
            For Each dr As DataRow In data.Rows
                Try
                    Dim oRow As BankTransactionsRow = bankTable.NewBankTransactionsRow()
                    oRow.Amount = 0
                    oRow.RefNo = ""
                    oRow.TranDate = "1/1/1900"
                    oRow.Name = ""
                    oRow.Delete = False
                    oRow.Status = "Unmatched"
                    If isPayment Then oRow.Account = iAcctName Else oRow.BankAcct = iAcctName
                    oRow.TxnID = ""

                    SetQBData(oRow, dr, tm)
                    If negativeAmt Then oRow.Amount = oRow.Amount * -1
                    If debitType <> "Check" Or String.IsNullOrEmpty(oRow.TranType) Then
                        oRow.TranType = If(oRow.Amount < 0, debitType, creditType)
                    End If

                    If oRow.RefNo = "0" Then oRow.RefNo = ""
                    If oRow.RefNo.TrimStart("0"c).Length > 0 Then oRow.RefNo = oRow.RefNo.TrimStart("0"c)
                    If oRow.RefNo.Length > 11 Then oRow.RefNo = oRow.RefNo.Substring(oRow.RefNo.Length - 11, 11)

                    If oRow.Amount <> 0 And (isPayment Or oRow.TranDate <> #1/1/1900#) Then
                        If oRow.TranDate < oStartDate Then oStartDate = oRow.TranDate
                        If oRow.TranDate > oEndDate Then oEndDate = oRow.TranDate
                        bankTable.AddBankTransactionsRow(oRow)
                    Else
                        Logger.log.Info("Blank Transaction row found.")
                    End If
                Catch ex As Exception
                    Logger.log.Error("Error parsing transaction", ex)
                End Try
            Next
        Catch ex As Exception
            Logger.log.Error("Error reading CSV file.", ex)
        End Try
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
    End Sub
End Module
