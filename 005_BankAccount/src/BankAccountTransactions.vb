' Reads a bank, credit card or payment statement file into a typed transactions table and derives
' debit and credit counts and sums from it. The parameterized constructor and ReadData each pick a
' parser from the import type and the lower-cased file extension. They pass the parser the table,
' the StartDate and EndDate fields and the format string. ReadBankData maps columns through an XML
' mapping and builds each row itself, and ReadFixedData hands the file to a fixed-field parser.
' Every read method creates a new table and, once the file is found and parsed, ends with
' GetTransactionTotals, so after a successful read the totals match the table just loaded.
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonTables
Imports VelvoTix.CommonClasses.CommonStructs
Imports System.IO
Imports TelleRex
Imports BankAcctCommon
Imports System.Windows.Forms
Imports SX
Imports log4net

''' <summary>
''' Loads one statement file into a BankTransactionsDataTable and keeps debit and credit totals for
''' it. Each instance keeps its own StartDate and EndDate.
''' </summary>
Public Class BankAccountTransactions

    ''' <summary>
    ''' Shared, so every instance sees the account name set by the most recent read on any instance;
    ''' ReadBankData also sets it but fills each row's BankAcct from its own parameter.
    ''' </summary>
    Private Shared AccountName As String
    Private Shared TRNCount As Integer
    ''' <summary>
    ''' The table every read method replaces and fills; it stays Nothing after the parameterless
    ''' constructor until a read runs, which GetCount allows for.
    ''' </summary>
    Private BankTran_TB As BankTransactionsDataTable
    ''' <summary>
    ''' Resolved date format: LOCAL becomes US when the application culture is en-US and UK for any
    ''' other culture; SetDateFormat can overwrite it and GetDateFormat returns it.
    ''' </summary>
    Private myLocalDateFormat As QIFDateFormat
    ''' <summary>
    ''' These four totals are written only by GetTransactionTotals and exposed through the read-only
    ''' properties below.
    ''' </summary>
    Private _DebitNbr As Integer
    Protected log As ILog
    Private _DebitAmt As Decimal
    Private _CreditNbr As Integer
    Private _CreditAmt As Decimal
    ''' <summary>
    ''' The start sentinel lies later than any real date and the end sentinel earlier, so the first
    ''' dated row replaces both.
    ''' </summary>
    Private StartDate As Date = "1-1-2100"
    Private EndDate As Date = "1-1-1900"
    ''' <summary>
    ''' UsePayee and UseAccount reach only the QIF and QFX parsers. Set them before calling
    ''' ReadData: the parameterized constructor parses before any caller can set them, so on that
    ''' path they are always False.
    ''' </summary>
    Public UsePayee As Boolean
    Public UseAccount As Boolean
    Private CIAppName As String = "Small Business"

    ReadOnly Property DebitNbr() As Integer
        Get
            Return _DebitNbr
        End Get
    End Property
    ''' <summary>
    ''' Sum of the zero and negative amounts, so it is zero or negative; a caller wanting a positive
    ''' debit figure must negate it.
    ''' </summary>
    ReadOnly Property DebitAmt() As Decimal
        Get
            Return _DebitAmt
        End Get
    End Property
    ReadOnly Property CreditNbr() As Integer
        Get
            Return _CreditNbr
        End Get
    End Property
    ReadOnly Property CreditAmt() As Decimal
        Get
            Return _CreditAmt
        End Get
    End Property

    ''' <summary>
    ''' Leaves the table Nothing and the dates at their sentinels; a read method must run before the
    ''' getters return data.
    ''' </summary>
    Public Sub New()
        log = log4net.LogManager.GetLogger("BankAccountTransactions")
    End Sub

    ''' <summary>
    ''' Parses the file at once, so a constructed instance already holds its rows and totals. Len of
    ''' Nothing is 0, so both a Nothing and an empty file name throw before anything else happens.
    ''' </summary>
    Public Sub New(ByVal iAccountName As String, ByVal iFileName As String, ByVal iImportType As ImportType, ByVal iDateFormat As QIFDateFormat, ByVal csvexcelfileformat As String, ByVal dedup As Boolean)
        log = log4net.LogManager.GetLogger("BankAccountTransactions")
        log.Debug("Enter:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If Len(iFileName) = 0 Then Throw New ArgumentNullException("File Name is a required.")

        AccountName = iAccountName
        BankTran_TB = New BankTransactionsDataTable

        ' LOCAL is resolved from the application culture, e.g. en-US gives US and en-GB or de-DE
        ' gives UK; any other value is kept as given.
        If iDateFormat = QIFDateFormat.LOCAL Then
            If My.Application.Culture.Name.Equals("en-US") Then 'US English
                myLocalDateFormat = QIFDateFormat.US
            Else
                myLocalDateFormat = QIFDateFormat.UK
            End If
        Else
            myLocalDateFormat = iDateFormat
        End If

        ' A missing file goes to the Else branch, which logs and throws FileNotFoundException
        ' before any parser runs.
        If File.Exists(iFileName) Then
            Select Case (iImportType)
                ' Extensions are lower-cased before comparison, so .CSV and .Xlsx match too. For
                ' payment imports, any extension other than csv, xls or xlsx leaves the table
                ' empty without an error.
                Case ImportType.CashCheck
                    If Path.GetExtension(iFileName).ToLower().Equals(".csv") Then
                        CSVFile._PaymentParseCSVFile(iFileName, AccountName, BankTran_TB, StartDate, EndDate, csvexcelfileformat)
                    ElseIf Path.GetExtension(iFileName).ToLower().Equals(".xls") Or Path.GetExtension(iFileName).ToLower().Equals(".xlsx") Then
                        ExcelFile._PaymentParseExcelFile(iFileName, AccountName, BankTran_TB, StartDate, EndDate, csvexcelfileformat)
                    End If
                ' Generic imports parse CSV only, and the parser is not given StartDate or
                ' EndDate. An Excel file shows a message box and then continues with an empty
                ' table, so the totals come out zero.
                Case ImportType.Generic
                    If Path.GetExtension(iFileName).ToLower().Equals(".csv") Then
                        CSVFile.GenericParseCSVFile(iFileName, BankTran_TB, csvexcelfileformat)
                    ElseIf Path.GetExtension(iFileName).ToLower().Equals(".xls") Or Path.GetExtension(iFileName).ToLower().Equals(".xlsx") Then
                        MsgBox("Excel files are not supported.  Please save the excel as a CSV(MS-DOS) file.", MsgBoxStyle.OkOnly)
                    End If
                ' Bank and credit card imports choose a parser by extension and then by type; any
                ' other import type still reads QIF or QFX text but adds no rows.
                Case Else
                    If Path.GetExtension(iFileName).ToLower().Equals(".qif") Then
                        ' The whole file is read into one string; an empty file throws
                        ' EmptyFileException instead of yielding an empty table.
                        Dim file As TextReader = New StreamReader(iFileName)
                        Dim s As String = file.ReadToEnd()
                        file.Close()
                        log.Debug("Read File: " & iFileName & " Length: " & s.Length.ToString)
                        If s.Length = 0 Then
                            Throw New EmptyFileException
                        End If
                        Dim myDateFormat As QIFDateFormat
                        ' Matches on the enum name: LOCAL, SA and UK pass through unchanged, and
                        ' any other name becomes US.
                        Select Case iDateFormat.ToString()
                            Case "LOCAL"
                                myDateFormat = QIFDateFormat.LOCAL
                            Case "SA"
                                myDateFormat = QIFDateFormat.SA
                            Case "UK"
                                myDateFormat = QIFDateFormat.UK
                            Case Else
                                myDateFormat = QIFDateFormat.US
                        End Select
                        If iImportType = ImportType.BankAcct Then
                            BankAccount.QIF._ParseBankQIFFile(s, iAccountName, BankTran_TB, StartDate, EndDate, myDateFormat, UsePayee, UseAccount)
                        ElseIf iImportType = ImportType.CreditCard Then
                            BankAccount.QIF._ParseCCQIFFile(s, iAccountName, BankTran_TB, StartDate, EndDate, myDateFormat, UsePayee, UseAccount)
                        End If
                    ElseIf Path.GetExtension(iFileName).ToLower().Equals(".qfx") Or Path.GetExtension(iFileName).ToLower().Equals(".qbo") Or Path.GetExtension(iFileName).ToLower().Equals(".ofx") Then
                        Dim file As TextReader = New StreamReader(iFileName)
                        Dim s As String = file.ReadToEnd()
                        file.Close()
                        log.Debug("Read File: " & iFileName & " Length: " & s.Length.ToString)
                        If s.Length = 0 Then
                            Throw New EmptyFileException
                        End If
                        ' Removing line feeds and carriage returns leaves the text on one line.
                        ' The account offsets found next and the substring taken from them
                        ' therefore index the same text the parser receives.
                        s = s.Replace(vbLf, "")
                        s = s.Replace(vbCr, "")
                        If iImportType = ImportType.BankAcct Then
                            Dim Accts As ArrayList = QFX._GetBankAcctsQFXFile(s)
                            log.Debug("Checking for multiple accounts returns: " & Accts.Count.ToString())
                            ' With zero or one account the whole text is parsed. With several, the
                            ' user picks one in a modal dialog and only that account's span is
                            ' kept: TranStart 120 and TranEnd 480 keep the 360 characters that
                            ' start at index 120.
                            If Accts.Count > 1 Then
                                Dim acctSelected As Integer
                                acctSelected = SelectBankAcct(Accts)
                                Dim acct As AccountInfo = CType(Accts(acctSelected), AccountInfo)
                                s = s.Substring(acct.TranStart, acct.TranEnd - acct.TranStart)

                            End If
                            BankAccount.QFX._ParseBankQFXFile(s, iAccountName, BankTran_TB, StartDate, EndDate, dedup, UsePayee, UseAccount)
                        ElseIf iImportType = ImportType.CreditCard Then
                            BankAccount.QFX._ParseCCQFXFile(s, iAccountName, BankTran_TB, StartDate, EndDate, dedup, UsePayee, UseAccount)
                        End If
                    ElseIf Path.GetExtension(iFileName).ToLower().Equals(".xls") Or Path.GetExtension(iFileName).ToLower().Equals(".xlsx") Then
                        If iImportType = ImportType.BankAcct Then
                            BankAccount.ExcelFile._ParseExcelFile(iFileName, AccountName, BankTran_TB, StartDate, EndDate, csvexcelfileformat)
                        ElseIf iImportType = ImportType.CreditCard Then
                            BankAccount.ExcelFile._CCParseExcelFile(iFileName, AccountName, BankTran_TB, StartDate, EndDate, csvexcelfileformat)
                        End If
                    ElseIf Path.GetExtension(iFileName).ToLower().Equals(".csv") Or Path.GetExtension(iFileName).ToLower().Equals(".etx") Then
                        If iImportType = ImportType.BankAcct Then
                            BankAccount.CSVFile._ParseCSVFile(iFileName, AccountName, BankTran_TB, StartDate, EndDate, csvexcelfileformat)
                        ElseIf iImportType = ImportType.CreditCard Then
                            BankAccount.CSVFile._CCParseCSVFile(iFileName, AccountName, BankTran_TB, StartDate, EndDate, csvexcelfileformat)
                        End If

                    End If
            End Select
            ' Recounts from the table just filled, replacing whatever totals an earlier read left.
            GetTransactionTotals()
        Else
            log.Error("File :  " + iFileName + " does not exist.")
            Throw New FileNotFoundException("File does not exist.")
        End If
        log.Debug("Exit:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub    '  New 


    ''' <summary>
    ''' Same dispatch as the constructor, except the date format arrives as a string and a Nacha
    ''' format name is checked first. StartDate and EndDate are not reset here, so over several
    ''' reads on one instance they span every file it has read.
    ''' </summary>
    Public Sub ReadData(ByVal iAccountName As String, ByVal iFileName As String, ByVal iImportType As ImportType, ByVal iDateFormat As String, ByVal csvexcelfileformat As String, ByVal dedup As Boolean)
        log.Debug("Enter:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If Len(iFileName) = 0 Then Throw New ArgumentNullException("File Name is a required.")

        AccountName = iAccountName
        BankTran_TB = New BankTransactionsDataTable

        ' Enum.Parse accepts a defined name such as UK or a numeric string. Any other text throws
        ' ArgumentException before the file is even checked.
        Select Case iDateFormat
            Case QIFDateFormat.LOCAL.ToString()
                If My.Application.Culture.Name.Equals("en-US") Then
                    myLocalDateFormat = QIFDateFormat.US
                Else
                    myLocalDateFormat = QIFDateFormat.UK
                End If
            Case Else
                myLocalDateFormat = [Enum].Parse(GetType(QIFDateFormat), iDateFormat)
        End Select

        If File.Exists(iFileName) Then
            Select Case (iImportType)

                Case ImportType.CashCheck
                    If Path.GetExtension(iFileName).ToLower().Equals(".csv") Then
                        CSVFile._PaymentParseCSVFile(iFileName, AccountName, BankTran_TB, StartDate, EndDate, csvexcelfileformat)
                    ElseIf Path.GetExtension(iFileName).ToLower().Equals(".xls") Or Path.GetExtension(iFileName).ToLower().Equals(".xlsx") Then
                        ExcelFile._PaymentParseExcelFile(iFileName, AccountName, BankTran_TB, StartDate, EndDate, csvexcelfileformat)
                    End If
                Case ImportType.Generic
                    If Path.GetExtension(iFileName).ToLower().Equals(".csv") Then
                        CSVFile.GenericParseCSVFile(iFileName, BankTran_TB, csvexcelfileformat)
                    ElseIf Path.GetExtension(iFileName).ToLower().Equals(".xls") Or Path.GetExtension(iFileName).ToLower().Equals(".xlsx") Then
                        MsgBox("Excel files are not supported.  Please save the excel as a CSV(MS-DOS) file.", MsgBoxStyle.OkOnly)
                    End If
                Case Else
                    ' The format name is tested before the extension, so a Nacha format sends the
                    ' file to the NACHA reader whatever its extension.
                    If csvexcelfileformat = "Nacha" Then
                        NACHAFileReader._ParseNacha(iFileName, iAccountName, BankTran_TB, StartDate, EndDate)
                    ElseIf Path.GetExtension(iFileName).ToLower().Equals(".qif") Then
                        Dim file As TextReader = New StreamReader(iFileName)
                        Dim s As String = file.ReadToEnd()
                        file.Close()
                        log.Debug("Read File: " & iFileName & " Length: " & s.Length.ToString)
                        If s.Length = 0 Then
                            Throw New EmptyFileException
                        End If
                        Dim myDateFormat As QIFDateFormat
                        ' Accepts the names LOCAL, SA and UK, and also the strings 0, 1 and 2 for
                        ' those same three in that order; anything else, including US, becomes US.
                        Select Case iDateFormat
                            Case "LOCAL"
                                myDateFormat = QIFDateFormat.LOCAL
                            Case "0"
                                myDateFormat = QIFDateFormat.LOCAL
                            Case "SA"
                                myDateFormat = QIFDateFormat.SA
                            Case "1"
                                myDateFormat = QIFDateFormat.SA
                            Case "UK"
                                myDateFormat = QIFDateFormat.UK
                            Case "2"
                                myDateFormat = QIFDateFormat.UK
                            Case Else
                                myDateFormat = QIFDateFormat.US
                        End Select
                        If iImportType = ImportType.BankAcct Then
                            BankAccount.QIF._ParseBankQIFFile(s, iAccountName, BankTran_TB, StartDate, EndDate, myDateFormat, UsePayee, UseAccount)
                        ElseIf iImportType = ImportType.CreditCard Then
                            BankAccount.QIF._ParseCCQIFFile(s, iAccountName, BankTran_TB, StartDate, EndDate, myDateFormat, UsePayee, UseAccount)
                        End If
                    ElseIf Path.GetExtension(iFileName).ToLower().Equals(".qfx") Or Path.GetExtension(iFileName).ToLower().Equals(".qbo") Or Path.GetExtension(iFileName).ToLower().Equals(".ofx") Then
                        Dim file As TextReader = New StreamReader(iFileName)
                        Dim s As String = file.ReadToEnd()
                        file.Close()
                        log.Debug("Read File: " & iFileName & " Length: " & s.Length.ToString)
                        If s.Length = 0 Then
                            Throw New EmptyFileException
                        End If
                        s = s.Replace(vbLf, "")
                        s = s.Replace(vbCr, "")
                        If iImportType = ImportType.BankAcct Then
                            ' Same account selection as in the constructor: with more than one
                            ' account only the chosen account's span of the single-line text is
                            ' parsed.
                            Dim Accts As ArrayList = QFX._GetBankAcctsQFXFile(s)
                            log.Debug("Checking for multiple accounts returns: " & Accts.Count.ToString())
                            If Accts.Count > 1 Then
                                Dim acctSelected As Integer
                                acctSelected = SelectBankAcct(Accts)
                                Dim acct As AccountInfo = CType(Accts(acctSelected), AccountInfo)
                                s = s.Substring(acct.TranStart, acct.TranEnd - acct.TranStart)

                            End If
                            BankAccount.QFX._ParseBankQFXFile(s, iAccountName, BankTran_TB, StartDate, EndDate, dedup, UsePayee, UseAccount)
                        ElseIf iImportType = ImportType.CreditCard Then
                            BankAccount.QFX._ParseCCQFXFile(s, iAccountName, BankTran_TB, StartDate, EndDate, dedup, UsePayee, UseAccount)
                        End If
                    ElseIf Path.GetExtension(iFileName).ToLower().Equals(".xls") Or Path.GetExtension(iFileName).ToLower().Equals(".xlsx") Then
                        If iImportType = ImportType.BankAcct Then
                            BankAccount.ExcelFile._ParseExcelFile(iFileName, AccountName, BankTran_TB, StartDate, EndDate, csvexcelfileformat)
                        ElseIf iImportType = ImportType.CreditCard Then
                            BankAccount.ExcelFile._CCParseExcelFile(iFileName, AccountName, BankTran_TB, StartDate, EndDate, csvexcelfileformat)
                        End If
                    ElseIf Path.GetExtension(iFileName).ToLower().Equals(".csv") Then
                        If iImportType = ImportType.BankAcct Then
                            BankAccount.CSVFile._ParseCSVFile(iFileName, AccountName, BankTran_TB, StartDate, EndDate, csvexcelfileformat)
                        ElseIf iImportType = ImportType.CreditCard Then
                            BankAccount.CSVFile._CCParseCSVFile(iFileName, AccountName, BankTran_TB, StartDate, EndDate, csvexcelfileformat)
                        End If

                    End If
            End Select
            ' Totals are recounted even when no branch matched, which resets them to zero for an
            ' empty table.
            GetTransactionTotals()
        Else
            log.Error("File :  " + iFileName + " does not exist.")
            Throw New FileNotFoundException("File does not exist.")
        End If
        log.Debug("Exit:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub    '  ReadData

    ''' <summary>
    ''' Builds rows itself instead of calling a statement parser. Here csvexcelfileformat is the
    ''' path of an XML mapping file. FileReaderBase uses that mapping to fill ImportDataTable with
    ''' columns named after the mapped fields, such as TxnDate, Amount or RefNumber. Logging goes
    ''' through the shared Logger, not the instance log.
    ''' </summary>
    Public Sub ReadBankData(ByVal iAccountName As String, ByVal iFileName As String, csvexcelfileformat As String)
        VelvoTix.CommonClasses.Logger.log.Debug("Enter:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        If Len(iFileName) = 0 Then Throw New ArgumentNullException("File Name is a required.")

        AccountName = iAccountName
        BankTran_TB = New BankTransactionsDataTable


        If File.Exists(iFileName) Then
            Dim myCSVMapping As New TelleRex.TranMappings.ExcelCSVMappingDataTable
            Dim ImportDataTable As New DataTable
            myCSVMapping.ReadXml(csvexcelfileformat)
            FileReaderBase.ReadDataFile(iFileName, ImportDataTable, myCSVMapping)

            ' Parse the records and add to collection object
            Dim BTranRow As BankTransactionsRow

            ' Each row starts from fixed defaults, so a mapped column missing from the file leaves
            ' a known value. The 1/1/1900 date marks a row that has no date.
            For Each iRow As DataRow In ImportDataTable.Rows
                Try

                    BTranRow = BankTran_TB.NewBankTransactionsRow
                    BTranRow.Amount = 0.00
                    BTranRow.RefNo = ""
                    BTranRow.TranDate = "1/1/1900"
                    BTranRow.Name = ""
                    BTranRow.Delete = False
                    BTranRow.Status = "Unmatched"
                    BTranRow.BankAcct = iAccountName
                    BTranRow.TxnID = ""
                    If ImportDataTable.Columns.Contains("PayeeEntityRef.FullName") Then
                        BTranRow.Payee = iRow("PayeeEntityRef.FullName").ToString
                    End If
                    ' Only rows with a non-blank date move the range. For example, rows dated 10
                    ' March and then 2 March leave StartDate at 2 March and EndDate at 10 March.
                    If ImportDataTable.Columns.Contains("TxnDate") And Not String.IsNullOrWhiteSpace(iRow("TxnDate").ToString) Then
                        BTranRow.TranDate = Date.Parse(iRow("TxnDate").ToString)
                        If BTranRow.TranDate > EndDate Then EndDate = BTranRow.TranDate
                        If BTranRow.TranDate < StartDate Then StartDate = BTranRow.TranDate
                    End If
                    ' A single Amount column is used when it exists. Otherwise the debit and
                    ' credit columns are read, debits negated, and only positive values count.
                    ' Credit is read second, so debit 25 with a blank credit gives -25, while
                    ' debit 25 with credit 10 gives 10.
                    If ImportDataTable.Columns.Contains("Amount") Then
                        If Not String.IsNullOrWhiteSpace(iRow("Amount").ToString) Then
                            BTranRow.Amount = iRow("Amount")
                        End If
                    Else
                        If ImportDataTable.Columns.Contains("DebitAmount") Then
                            If Not String.IsNullOrWhiteSpace(iRow("DebitAmount").ToString) Then
                                If iRow("DebitAmount") > 0 Then
                                    BTranRow.Amount = -(iRow("DebitAmount"))
                                End If
                            End If
                        End If
                        If ImportDataTable.Columns.Contains("CreditAmount") Then
                            If Not String.IsNullOrWhiteSpace(iRow("CreditAmount").ToString) Then
                                If iRow("CreditAmount") > 0 Then
                                    BTranRow.Amount = iRow("CreditAmount")
                                End If
                            End If
                        End If
                    End If
                    ' These columns are copied only when the mapping produced them; unmapped ones
                    ' keep the defaults set above or stay unset.
                    If ImportDataTable.Columns.Contains("RefNumber") Then
                        BTranRow.RefNo = iRow("RefNumber")
                    End If
                    If ImportDataTable.Columns.Contains("AccountRef.FullName") Then
                        BTranRow.Account = iRow("AccountRef.FullName")
                    End If
                    If ImportDataTable.Columns.Contains("Memo") Then
                        BTranRow.Memo = iRow("Memo")
                    End If
                    If ImportDataTable.Columns.Contains("TxnID") Then
                        BTranRow.TxnID = iRow("TxnID")
                    End If
                    If ImportDataTable.Columns.Contains("IsToBePrinted") Then
                        BTranRow.ToBePrinted = iRow("IsToBePrinted")
                    End If
                    If ImportDataTable.Columns.Contains("ClassRef.FullName") Then
                        BTranRow.TranClass = iRow("ClassRef.FullName")
                    End If
                    If ImportDataTable.Columns.Contains("CustomerRef.FullName") Then
                        BTranRow.CustomerJob = iRow("CustomerRef.FullName")
                    End If
                    If ImportDataTable.Columns.Contains("ItemRef.FullName") Then
                        BTranRow.ItemRef = iRow("ItemRef.FullName")
                    End If
                    If ImportDataTable.Columns.Contains("Quantity") Then
                        If Not String.IsNullOrWhiteSpace(iRow("Quantity").ToString) Then
                            BTranRow.Quantity = iRow("Quantity")
                        End If
                    End If
                    ' A blank Billable value is stored as False rather than left unset.
                    If ImportDataTable.Columns.Contains("Billable") Then
                        If Not String.IsNullOrWhiteSpace(iRow("Billable").ToString) Then
                            BTranRow.Billable = iRow("Billable")
                        Else
                            BTranRow.Billable = False
                        End If
                    End If

                    ' Positive amounts are deposits; everything else is typed as a check, though
                    ' zero amounts are dropped just below.
                    If BTranRow.Amount > 0 Then
                        BTranRow.TranType = "Deposit"
                    Else
                        BTranRow.TranType = "Check"
                    End If
                    ' A row is added only when it has a non-zero amount and a real date; rows
                    ' still at the 1/1/1900 default never reach the table.
                    If BTranRow.Amount <> 0 And BTranRow.TranDate > "1/2/1900" Then
                        BankTran_TB.AddBankTransactionsRow(BTranRow)
                    End If


                Catch ex As Exception
                    ' A row that fails to convert is logged with all its raw values and skipped,
                    ' and the loop continues with the next row.
                    VelvoTix.CommonClasses.Logger.log.Error("Transaction Parsing failed  :  " + String.Join(",", iRow.ItemArray))

                End Try

            Next

            ' Runs after every row is added and before the totals, so the totals are counted from
            ' whatever the table holds once this returns.
            ConsolidateData(myCSVMapping, BankTran_TB)

            Call GetTransactionTotals()
        Else
            Call VelvoTix.CommonClasses.Logger.log.Error("File :  " + iFileName + " does not exist.")
            Throw New FileNotFoundException("File does not exist.")
        End If

        VelvoTix.CommonClasses.Logger.log.Debug("Exit:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Resolves the date format as ReadData does, then passes only the file name, table and format
    ''' string to the fixed-field parser. StartDate and EndDate are not passed, so this method
    ''' leaves them unchanged.
    ''' </summary>
    Public Sub ReadFixedData(ByVal iAccountName As String, ByVal iFileName As String, ByVal iImportType As ImportType, ByVal iDateFormat As String, ByVal csvexcelfileformat As String, ByVal dedup As Boolean)
        log.Debug("Enter:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If Len(iFileName) = 0 Then Throw New ArgumentNullException("File Name is a required.")

        AccountName = iAccountName
        BankTran_TB = New BankTransactionsDataTable

        Select Case iDateFormat
            Case QIFDateFormat.LOCAL.ToString()
                If My.Application.Culture.Name.Equals("en-US") Then
                    myLocalDateFormat = QIFDateFormat.US
                Else
                    myLocalDateFormat = QIFDateFormat.UK
                End If
            Case Else
                myLocalDateFormat = [Enum].Parse(GetType(QIFDateFormat), iDateFormat)
        End Select

        If File.Exists(iFileName) Then
            CSVFile.ParseFixedField(iFileName, BankTran_TB, csvexcelfileformat)
            Call GetTransactionTotals()
        Else
            log.Error("File :  " + iFileName + " does not exist.")
            Throw New FileNotFoundException("File does not exist.")
        End If
        log.Debug("Exit:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub    '  ReadFixedData

    ''' <summary>
    ''' Returns 0 when no read has created the table yet, rather than failing on Nothing.
    ''' </summary>
    Public Function GetCount() As Integer
        If BankTran_TB Is Nothing Then
            Return 0
        Else
            Return BankTran_TB.Count
        End If

    End Function
    ''' <summary>
    ''' Before any dated row is read, GetStartDate returns a later date than GetEndDate, which lets
    ''' a caller detect an empty range.
    ''' </summary>
    Public Function GetEndDate() As Date
        Return EndDate
    End Function    '  GetEndDate
    Public Function GetStartDate() As Date
        Return StartDate
    End Function    '  GetStartDate
    Public Sub SetDateFormat(ByVal iDateFormat As QIFDateFormat)
        myLocalDateFormat = iDateFormat
    End Sub    '  SetDateFormat
    Public Function GetDateFormat() As DateFormat
        Return myLocalDateFormat
    End Function
    ''' <summary>
    ''' GetList and GetBankTran_TB return the same table object, so an edit made through either one
    ''' is seen through both. The totals are not recounted after such edits.
    ''' </summary>
    Public Function GetList() As BankTransactionsDataTable
        Return BankTran_TB
    End Function    '  GetList

    Public Function GetBankTran_TB() As BankTransactionsDataTable
        Return BankTran_TB
    End Function    '  GetBankTran_TB


    ''' <summary>
    ''' Shows the account picker modally and returns its RowSelected value, which the caller uses as
    ''' an index into the same list it passed in.
    ''' </summary>
    Private Function SelectBankAcct(ByVal Accts As ArrayList) As Integer
        Dim iAcct As New SelectAcct
        iAcct.LoadAccounts(Accts)
        iAcct.ShowDialog()
        SelectBankAcct = iAcct.RowSelected

    End Function


    ''' <summary>
    ''' Zeroes all four totals, then sorts each row by sign: positive amounts are credits, and zero
    ''' or negative amounts are debits. For example, rows of 100, -40 and -10 give one credit
    ''' totalling 100 and two debits totalling -50.
    ''' </summary>
    Private Sub GetTransactionTotals()
        Dim oBTran As BankTransactionsRow

        VelvoTix.CommonClasses.Logger.log.Debug("Enter:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        _CreditAmt = 0
        _CreditNbr = 0
        _DebitAmt = 0
        _DebitNbr = 0
        For Each oBTran In BankTran_TB
            If oBTran.Amount > 0 Then
                _CreditAmt += oBTran.Amount
                _CreditNbr += 1
            Else
                _DebitAmt += oBTran.Amount
                _DebitNbr += 1
            End If
        Next
        VelvoTix.CommonClasses.Logger.log.Debug("Exit:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

End Class
