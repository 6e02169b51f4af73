' Reads spreadsheet statements into transaction and invoice tables, driven by XML column-mapping
' files. The three statement parsers share one pattern. Each loads the first worksheet, either
' through a SmartXLS workbook or an OLE DB query against a temporary copy, and reads the mapping
' with ReadFileFormat. Each new row gets defaults, then SetQBData applies the mapping, and sign,
' type and reference number are normalized before the row is added and the caller's start and end
' dates are widened. The parsers differ in how they pick the transaction type and which rows they
' keep. ParseInvoicesTwoExcelSheets reads a header sheet and a line-item sheet named by two
' mapping files, and can turn a shipping column into an extra line item.
Imports System.IO
Imports System.Data.OleDb
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonTables
Imports System.Reflection

Public Module ExcelFile
    ''' <summary>
    ''' Parses a bank statement through SmartXLS and appends check and deposit rows to bankTable.
    ''' The date outputs start inverted (2100 and 1900) so the first dated row replaces both; if no
    ''' row carries a date they stay that way. Errors after the workbook is created are logged, not
    ''' rethrown, and the caller keeps whatever rows were added before the failure.
    ''' </summary>
    Public Sub _ParseExcelFile(ByVal iFileName As String, ByRef iAcctName As String,
                                ByRef bankTable As BankTransactionsDataTable,
                                ByRef oStartDate As DateTime, ByRef oEndDate As DateTime, formatfile As String)
        Logger.log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)

        ' The temporary copy sits beside the source and is named from the current millisecond
        ' (0-999) and a unique suffix, e.g. C:\in\temp427<guid>.xlsx. Finally deletes it.
        Dim tempfile As String = Path.GetDirectoryName(iFileName) + "\temp" + (DateTime.Now.Millisecond).ToString() + Guid.NewGuid().ToString("N") + Path.GetExtension(iFileName)

        Dim IsEvretixY As Boolean = formatfile.EndsWith("_Y.evretix")

        Try
            Dim workbook As SmartXLS.WorkBook
            Dim Data As Object
            Dim startRow As Integer
            Try
                workbook = New SmartXLS.WorkBook()
                Try
                    ' The test looks at tempfile, which carries the source file's extension, so
                    ' .xlsx in any letter case goes to readXLSX and everything else to read.
                    If Path.GetExtension(tempfile).ToUpper().Equals(".XLSX") Then
                        workbook.readXLSX(iFileName)
                    Else
                        workbook.read(iFileName)
                    End If
                Catch ex As Exception
                    ' A read failure is shown in a message box and the method carries on to export
                    ' whatever the workbook holds.
                    MsgBox("There was an error reading excel file. Error" & ex.Message)
                End Try


                ' Data is declared Object, so Rows and Count below are resolved at run time
                ' against what ExportDataTable returns.
                Data = workbook.ExportDataTable()
                ' File.Copy does not overwrite, so it throws if a file with the generated name
                ' already exists; the outer Catch then logs it.
                File.Copy(iFileName, tempfile)

                Dim tm As TranMappings.ExcelCSVMappingDataTable
                tm = ReadFileFormat(formatfile)
                Dim negativeAmt As Boolean = False
                ' GetFileFormatValues receives the mapping together with negativeAmt and startRow;
                ' the loop below begins at index startRow - 1, so a startRow of 3 skips the first
                ' two exported rows.
                GetFileFormatValues(tm, negativeAmt, startRow)

                oStartDate = #1/1/2100#
                oEndDate = #1/1/1900#

                Dim currentRow0 As Integer
                For currentRow0 = startRow - 1 To Data.Rows.Count - 1

                    Dim dr As DataRow
                    Try
                        dr = Data.Rows(currentRow0)
                        Dim oRow As BankTransactionsRow
                        oRow = bankTable.NewBankTransactionsRow()

                        ' These defaults stand for any field SetQBData leaves untouched; the
                        ' 1/1/1900 date marks a row with no date and keeps it out of the table
                        ' further down.
                        oRow.Amount = 0
                        oRow.RefNo = ""
                        oRow.TranDate = "1/1/1900"
                        oRow.Name = ""
                        oRow.Delete = False
                        oRow.Status = "Unmatched"
                        oRow.BankAcct = iAcctName
                        oRow.TxnID = ""

                        SetQBData(oRow, dr, tm)

                        ' When the format sets negativeAmt, every amount's sign is flipped, e.g.
                        ' 25.00 becomes -25.00.
                        If negativeAmt = True Then
                            oRow.Amount = oRow.Amount * -1
                        End If

                        ' A type set by the mapping is kept; otherwise the sign decides, so 0 or
                        ' more becomes Deposit and -25.00 becomes Check.
                        If oRow.Amount >= 0 And String.IsNullOrEmpty(oRow.TranType) Then
                            oRow.TranType = "Deposit"
                        ElseIf String.IsNullOrEmpty(oRow.TranType) Then
                            oRow.TranType = "Check"
                        End If

                        ' Every dated row widens the range here, before the zero-amount check, so
                        ' rows later logged as blank still move the dates.
                        If oRow.TranDate <> #1/1/1900# And oRow.TranDate < oStartDate Then oStartDate = oRow.TranDate
                        If oRow.TranDate <> #1/1/1900# And oRow.TranDate > oEndDate Then oEndDate = oRow.TranDate
                        ' A lone "0" counts as no reference.
                        If oRow.RefNo = "0" Then oRow.RefNo = ""

                        ' Strips leading zeros by counting them up to the first other character,
                        ' e.g. "000123" counts 3 and becomes "123". A value made only of zeros,
                        ' such as "000", never reaches another character and is left as it is.
                        Dim leadingZeros As Integer = 0
                        For i As Integer = 0 To oRow.RefNo.Length - 1
                            If oRow.RefNo(i).Equals("0"c) Then
                                leadingZeros = leadingZeros + 1
                            Else
                                If leadingZeros > 0 Then oRow.RefNo = oRow.RefNo.Substring(leadingZeros)
                                Exit For
                            End If
                        Next

                        ' Keeps the last 11 characters, e.g. the 15-character "123456789012345"
                        ' becomes "56789012345".
                        If oRow.RefNo.Length > 11 Then
                            oRow.RefNo = oRow.RefNo.Substring(oRow.RefNo.Length - 11, 11)
                        End If

                        'UCU-402
                        If oRow.Amount <> 0 And oRow.TranDate <> #1/1/1900# Then
                            If oRow.TranDate < oStartDate Then oStartDate = oRow.TranDate
                            If oRow.TranDate > oEndDate Then oEndDate = oRow.TranDate
                            ' Reaching this add needs a non-zero amount and a date other than
                            ' 1/1/1900; any other row is logged as blank instead.
                            bankTable.AddBankTransactionsRow(oRow)
                        Else
                            Logger.log.Info("Blank Transaction row found.")
                        End If
                    Catch ex As Exception
                        ' A row that throws during mapping or normalization is logged and skipped,
                        ' and the loop goes on with the next row.
                        Logger.log.Error("Error parsing transaction", ex)
                    End Try

                Next
            Catch ex As Exception
                Logger.log.Error("Error reading excel file.", ex)
            End Try
        Finally
            ' Runs on every exit, so the copy is removed whether parsing succeeded or not.
            File.Delete(tempfile)
        End Try
        Logger.log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)

    End Sub

    ''' <summary>
    ''' Parses a credit card statement over OLE DB from a temporary copy of the file, appending to
    ''' bankTable. Each kept row is typed by its sign alone. The connection is disposed in Finally
    ''' together with the temp-file delete.
    ''' </summary>
    Public Sub _CCParseExcelFile(ByVal iFileName As String, ByRef iAcctName As String,
                                 ByRef bankTable As BankTransactionsDataTable,
                                 ByRef oStartDate As DateTime, ByRef oEndDate As DateTime, formatfile As String)
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)

        ' The temporary name uses the current second (0-59) and a unique suffix.
        Dim tempfile As String = Path.GetDirectoryName(iFileName) & "\temp" & DateTime.Now.Second & Guid.NewGuid().ToString("N") & Path.GetExtension(iFileName)
        Dim IsEvretixY As Boolean = formatfile.EndsWith("_Y.evretix")
        Dim cnn As OleDbConnection = Nothing

        Try
            Dim dm As String
            Dim sql As String
            Dim cmd As OleDbCommand
            Dim ds As New DataSet
            Dim dt As New DataTable

            File.Copy(iFileName, tempfile)
            Dim startRow As Integer
            'if cash only files does not have first row as header.
            If IsEvretixY Then
                ' For formats ending _Y.evretix the first sheet row is read as column names
                ' (HDR=Yes) and startRow starts at 2; otherwise every sheet row is data and
                ' startRow starts at 1. GetFileFormatValues may still replace either preset.
                startRow = 2
                
                ' .xlsx goes to the ACE 12.0 provider and anything else to Jet 4.0 with the Excel
                ' 8.0 format; IMEX=1 makes the driver read mixed-type columns as text.
                If Path.GetExtension(tempfile).ToUpper().Equals(".XLSX") Then
                    dm = "Provider=Microsoft.Ace.OLEDB.12.0;" & _
                "Data Source=" & tempfile & ";" & _
                "Extended Properties='Excel 12.0;HDR=Yes;IMEX=1'"
                Else
                    dm = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                     "Data Source=" & tempfile & ";" & _
                     "Extended Properties='Excel 8.0;HDR=Yes;IMEX=1'"
                End If
            Else
                startRow = 1
                
                If Path.GetExtension(tempfile).ToUpper().Equals(".XLSX") Then
                    dm = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
                     "Data Source=" & tempfile & ";" & _
                     "Extended Properties='Excel 12.0;HDR=No;IMEX=1'"
                Else
                    dm = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                     "Data Source=" & tempfile & ";" & _
                    "Extended Properties='Excel 8.0;HDR=No;IMEX=1'"
                End If
            End If

            cnn = New OleDbConnection(dm)
            cnn.Open()

            ' The TABLE restriction lists the worksheets; only the first listed one is queried,
            ' and an empty list makes Rows(0) throw into the outer Catch.
            dt = cnn.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

            If dt.Rows.Count > 1 Then
                MsgBox("There is more than one worksheet in the excel file.  Only the first worksheet will be read.", MsgBoxStyle.Exclamation, "Read Excel File")
            End If

            sql = "SELECT * FROM [" & dt.Rows(0)("Table_Name").ToString & "]"

            cmd = New OleDbCommand(sql, cnn)
            Dim da As New OleDbDataAdapter(sql, cnn)

            da.Fill(ds)

            ' The data now sits in ds, so the connection is closed before the row-by-row work.
            cnn.Close()

            Dim tm As TranMappings.ExcelCSVMappingDataTable = ReadFileFormat(formatfile)
            Dim negativeAmt As Boolean = False
            GetFileFormatValues(tm, negativeAmt, startRow)

            oStartDate = #1/1/2100#
            oEndDate = #1/1/1900#

            ' With the preset startRow of 2 the loop starts at index 1, skipping index 0.
            For currentRow As Integer = startRow - 1 To ds.Tables(0).Rows.Count - 1

                Dim dr As DataRow
                Try

                    dr = ds.Tables(0).Rows(currentRow)

                    Dim oRow As BankTransactionsRow
                    oRow = bankTable.NewBankTransactionsRow()

                    oRow.Amount = 0
                    oRow.RefNo = ""
                    oRow.TranDate = "1/1/1900"
                    oRow.Name = ""
                    oRow.Delete = False
                    oRow.Status = "Unmatched"
                    oRow.BankAcct = iAcctName
                    oRow.TxnID = ""

                    SetQBData(oRow, dr, tm)
                    If negativeAmt = True Then
                        oRow.Amount = oRow.Amount * -1
                    End If

                    ' The sign overrides any type the mapping set: -40.00 becomes CC, while 40.00
                    ' and 0 become CC Credit.
                    If (oRow.Amount < 0) Then
                        oRow.TranType = "CC"
                    Else
                        oRow.TranType = "CC Credit"
                    End If

                    If oRow.RefNo = "0" Then oRow.RefNo = ""
                    Dim leadingZeros As Integer = 0
                    For i As Integer = 0 To oRow.RefNo.Length - 1
                        If oRow.RefNo(i).Equals("0"c) Then
                            leadingZeros = leadingZeros + 1
                        Else
                            If leadingZeros > 0 Then oRow.RefNo = oRow.RefNo.Substring(leadingZeros)
                            Exit For
                        End If
                    Next

                    If oRow.RefNo.Length > 11 Then
                        oRow.RefNo = oRow.RefNo.Substring(oRow.RefNo.Length - 11, 11)
                    End If

                    ' Rows with a zero amount or the 1/1/1900 default date are logged as blank and
                    ' not added; only added rows move oStartDate and oEndDate.
                    If oRow.Amount <> 0 And oRow.TranDate <> #1/1/1900# Then
                        If (oRow.TranDate <> DateTime.MinValue And oRow.TranDate < oStartDate) Then oStartDate = oRow.TranDate

                        If (oRow.TranDate <> DateTime.MaxValue And oRow.TranDate > oEndDate) Then oEndDate = oRow.TranDate

                        bankTable.AddBankTransactionsRow(oRow)
                    Else
                        Logger.log.Info("Blank Transaction row found.")
                    End If
                Catch ex As Exception
                    Logger.log.Error("Error parsing transaction", ex)
                End Try
            Next
        Catch ex As Exception
            Logger.log.Error("Error reading excel file.", ex)
        Finally
            ' Dispose releases the connection if an exception left it open, before the temp copy
            ' is deleted.
            If cnn IsNot Nothing Then cnn.Dispose()
            File.Delete(tempfile)
        End Try

        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Parses a payments sheet over OLE DB into bankTable and types every row as Payment. Unlike
    ''' the other two parsers it writes the account name into Account instead of BankAcct and keeps
    ''' rows that have no date.
    ''' </summary>
    Public Sub _PaymentParseExcelFile(ByVal iFileName As String, ByRef iAcctName As String,
                                    ByRef bankTable As BankTransactionsDataTable,
                                    ByRef oStartDate As DateTime, ByRef oEndDate As DateTime, formatfile As String)
        Logger.log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)

        Dim tempfile As String = Path.GetDirectoryName(iFileName) + "\temp" + (DateTime.Now.Millisecond).ToString() + Guid.NewGuid().ToString("N") + Path.GetExtension(iFileName)

        Dim IsEvretixY As Boolean = formatfile.EndsWith("_Y.evretix")
        Dim cnn As OleDbConnection = Nothing
        Try

            Dim dm As String
            Dim sql As String
            Dim cmd As OleDbCommand
            Dim ds As New DataSet
            Dim dt As New DataTable

            File.Copy(iFileName, tempfile)
            ' For .xlsx both branches request HDR=No; the _Y.evretix flag changes just the .xls
            ' connection, which then reads its first row as column names.
            If IsEvretixY Then
                If Path.GetExtension(tempfile).ToUpper().Equals(".XLSX") Then
                    dm = "Provider=Microsoft.Ace.OLEDB.12.0;" &
                "Data Source=" & tempfile & ";" &
                "Extended Properties='Excel 12.0;HDR=No;IMEX=1'"
                Else
                dm = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                 "Data Source=" & tempfile & ";" &
                 "Extended Properties='Excel 8.0;HDR=Yes;IMEX=1'"
                End If
            Else
                If Path.GetExtension(tempfile).ToUpper().Equals(".XLSX") Then
                    dm = "Provider=Microsoft.ACE.OLEDB.12.0;" &
                 "Data Source=" & tempfile & ";" &
                 "Extended Properties='Excel 12.0;HDR=No;IMEX=1'"
                Else
                dm = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                 "Data Source=" & tempfile & ";" &
                "Extended Properties='Excel 8.0;HDR=No;IMEX=1'"
                End If
            End If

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

            Dim tm As TranMappings.ExcelCSVMappingDataTable = ReadFileFormat(formatfile)
            Dim negativeAmt As Boolean = False
            ' Unlike the credit card parser, startRow has no preset before GetFileFormatValues.
            Dim startRow As Integer
            GetFileFormatValues(tm, negativeAmt, startRow)

            oStartDate = #1/1/2100#
            oEndDate = #1/1/1900#

            For currentRow As Integer = startRow - 1 To ds.Tables(0).Rows.Count - 1

                Dim dr As DataRow
                Try
                    dr = ds.Tables(0).Rows(currentRow)

                    Dim oRow As BankTransactionsRow
                    oRow = bankTable.NewBankTransactionsRow()

                    oRow.Amount = 0
                    oRow.RefNo = ""
                    oRow.TranDate = "1/1/1900"
                    oRow.Name = ""
                    oRow.Delete = False
                    oRow.Status = "Unmatched"
                    oRow.Account = iAcctName
                    oRow.TxnID = ""

                    SetQBData(oRow, dr, tm)
                    If negativeAmt = True Then
                        oRow.Amount = oRow.Amount * -1
                    End If

                    oRow.TranType = "Payment"


                    ' Dates widen the range before the zero-amount filter and without the 1/1/1900
                    ' check, so a row left at the default date pulls oStartDate down to 1/1/1900,
                    ' and rows dropped below still count.
                    If oRow.TranDate < oStartDate Then oStartDate = oRow.TranDate
                    If oRow.TranDate > oEndDate Then oEndDate = oRow.TranDate
                    If oRow.RefNo = "0" Then oRow.RefNo = ""
                    Dim leadingZeros As Integer = 0
                    For i As Integer = 0 To oRow.RefNo.Length - 1
                        If oRow.RefNo(i).Equals("0"c) Then
                            leadingZeros = leadingZeros + 1
                        Else
                            If leadingZeros > 0 Then oRow.RefNo = oRow.RefNo.Substring(leadingZeros)
                            Exit For
                        End If
                    Next

                    If oRow.RefNo.Length > 11 Then
                        oRow.RefNo = oRow.RefNo.Substring(oRow.RefNo.Length - 11, 11)
                    End If

                    ' The amount alone decides whether a row is kept; a missing date does not drop
                    ' it.
                    If oRow.Amount <> 0 Then
                        bankTable.AddBankTransactionsRow(oRow)
                    End If
                Catch ex As Exception
                    Logger.log.Error("Error parsing transaction", ex)
                End Try
            Next
        Catch ex As Exception
            Logger.log.Error("Error reading excel file.", ex)
        Finally
            If cnn IsNot Nothing Then cnn.Dispose()
            File.Delete(tempfile)
        End Try
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Loads the mapping XML into a typed table with ReadXml; a failure is logged and rethrown, so
    ''' the caller's own Catch, or its caller, decides what happens next.
    ''' </summary>
    Private Function ReadFileFormat(filename As String) As TranMappings.ExcelCSVMappingDataTable
        Logger.log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)

        Dim tm As New TranMappings.ExcelCSVMappingDataTable
        Try
            tm.ReadXml(filename)
        Catch excep As Exception
            Logger.log.Error("Error occurred reading mappings file.  Exception: " + excep.Message)
            Throw excep
        End Try
        Return tm
    End Function
    ''' <summary>
    ''' Uses Excel to parse two sheets
    ''' </summary>
    ''' <param name="filename"></param>
    ''' <param name="invoices"></param>
    ''' <param name="lineitems"></param>
    ''' <param name="formatfile"></param>
    ''' <remarks></remarks>
    Public Sub ParseInvoicesTwoExcelSheets(filename As String, ByRef invoices As InvoiceDataTable, ByRef lineitems As ItemLineDataTable, formatfile As String)
        ' Reads both sheets straight from filename, with no temporary copy, and appends to
        ' invoices and lineitems; a mapping-file failure here propagates to the caller because no
        ' Try surrounds it.
        Logger.log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)

        Dim headerSheetName As String = String.Empty
        Dim lineItemSheetName As String = String.Empty
        Dim conString As String
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim itemDT As New DataTable
        Dim invoiceDT As New DataTable
        'This option is shared by both sheets.
        'Defect #UCU-306
        Dim shipping As Boolean = False
        Dim shippingItem As String = ""
        Dim shippingColumn As Integer
        Dim newRow As DataRow
        'Shipping
        Dim tm As TranMappings.ExcelCSVMappingDataTable = ReadFileFormat(formatfile)
        ' The line-item mapping path comes from replacing ".evretix" in the header path, e.g.
        ' inv.evretix becomes inv.evretix_li. Replace changes every occurrence.
        Dim tmLi As TranMappings.ExcelCSVMappingDataTable = ReadFileFormat(formatfile.Replace(".evretix", ".evretix_li"))

        ' Scans the header mapping; if SheetName or Shipping occurs more than once, the last one
        ' wins. Shipping's ColumnName drops its first character and becomes zero-based, e.g. one
        ' letter followed by "5" gives index 4.
        For Each match As TranMappings.ExcelCSVMappingRow In tm
            If (Not String.IsNullOrEmpty(match.MappingName)) Then
                If match.MappingName = "SheetName" Then
                headerSheetName = match.Value
                End If
                If match.MappingName = "Shipping" Then
                    shipping = True
                    shippingColumn = Integer.Parse(match.ColumnName.Substring(1)) - 1
                    shippingItem = match.Value
                End If
            End If
        Next

        ' In the line-item mapping the first SheetName wins, because the scan stops there.
        For Each match As TranMappings.ExcelCSVMappingRow In tmLi
            If (Not String.IsNullOrEmpty(match.MappingName)) Then
                If match.MappingName = "SheetName" Then
                    lineItemSheetName = match.Value
                    Exit For
                End If
            End If
        Next

        ' ACE with HDR=No is used whatever the extension, so header text rows come back as
        ' ordinary data rows and pass through the loops below.
        conString = String.Format("Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties=""Excel 12.0;HDR=No;IMEX=1""", filename)

        Using cn As New OleDbConnection(conString)
            cn.Open()
            Dim MetaData As DataTable

            MetaData = cn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing)

            cmd = cn.CreateCommand()
            ' OLE DB addresses a worksheet as its name followed by $, e.g. a SheetName of Invoices
            ' becomes [Invoices$].
            cmd.CommandText = "Select * From [" & headerSheetName & "$]"
            cmd.CommandType = CommandType.Text
            dr = cmd.ExecuteReader()
            invoiceDT.Load(dr)


            cmd = cn.CreateCommand()
            cmd.CommandText = "Select * From [" & lineItemSheetName & "$]"
            cmd.CommandType = CommandType.Text
            dr = cmd.ExecuteReader()
            itemDT.Load(dr)

            cn.Close()

        End Using

        Dim currentRow As Integer
        Dim currentRowData As DataRow

        ' The invoice is added before the shipping check, so a shipping cell that fails
        ' Decimal.Parse, such as header text, logs an error but leaves that invoice in place.
        For currentRow = 0 To invoiceDT.Rows.Count - 1
            Dim aRow As DataRow
            Try
                currentRowData = invoiceDT.Rows(currentRow)
                aRow = invoices.NewRow

                SetGenericQBData(aRow, currentRowData, tm)
                invoices.AddInvoiceRow(CType(aRow, InvoiceRow))
                If (shipping) Then
                    ' A positive shipping amount, e.g. 7.50, becomes an extra line item linked
                    ' through the invoice's RefNumber, with the configured item, Amount 7.50 and
                    ' Quantity 1; zero or negative values add nothing.
                    If (Decimal.Parse(currentRowData(shippingColumn).ToString()) > 0) Then
                        newRow = lineitems.NewRow()
                        newRow("InvoiceRefNo") = aRow("RefNumber")
                        newRow("ItemRef") = shippingItem
                        newRow("Amount") = Decimal.Parse(currentRowData(shippingColumn).ToString())
                        newRow("Quantity") = 1
                        lineitems.Rows.Add(newRow)
                    End If
                End If
            Catch ex As Exception
                Logger.log.Error("Error parsing transaction", ex)
            End Try
        Next

        For currentRow = 0 To itemDT.Rows.Count - 1
            Try
                currentRowData = itemDT.Rows(currentRow)
                Dim aRow As DataRow = lineitems.NewRow
                SetGenericQBData(aRow, currentRowData, tmLi)
                ' Line items without an ItemRef are dropped; a DBNull ItemRef also yields an empty
                ' string here.
                If Not String.IsNullOrEmpty(aRow("ItemRef").ToString()) Then
                    lineitems.AddItemLineRow(CType(aRow, ItemLineRow))
                End If
            Catch ex As Exception
                Logger.log.Error("Error parsing transaction", ex)
            End Try
        Next
        Logger.log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

End Module
