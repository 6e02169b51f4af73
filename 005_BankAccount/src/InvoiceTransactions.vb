' Loads invoices and their item lines from one file into two typed tables, then derives invoice
' amounts, credit and debit totals, and a date range. The constructor picks a parser from the
' format name and commits the parsed rows with AcceptChanges. It then calls GetTransactionTotals,
' which reads the item lines to fill the totals and writes DueAmt and OrigAmt back onto each
' invoice. Item lines belong to an invoice when their InvoiceID equals its ID. The accessors only
' hand out the tables and values the constructor produced.
Imports System.IO
Imports VelvoTix.CommonClasses

Public Class InvoiceTransactions

#Region "Data Members"

    ''' <summary>
    ''' These are shared by every instance. Start begins later than any real date and End earlier,
    ''' so the first invoice date sets both. After that, each later load can only widen the one
    ''' range that spans every file loaded in the process.
    ''' </summary>
    Private Shared StartDate As Date = "1-1-2100"
    Private Shared EndDate As Date = "1-1-1900"
    ''' <summary>
    ''' Shared, so it holds the name from whichever constructor call ran last.
    ''' </summary>
    Private Shared AccountName As String
    Private Shared TRNCount As Integer

    Private tbInvoices As CommonTables.InvoiceDataTable
    Private tbItems As CommonTables.ItemLineDataTable

    Private myLocalDateFormat As BankAcctCommon.QIFDateFormat
    Private _DebitNbr As Integer
    Public ReadOnly Property DebitNbr() As Integer
        Get
            Return _DebitNbr
        End Get
    End Property
    Protected log As log4net.ILog = log4net.LogManager.GetLogger("Root")
    Private _DebitAmt As Decimal
    Public ReadOnly Property DebitAmt() As Decimal
        Get
            Return _DebitAmt
        End Get
    End Property
    Private _CreditNbr As Integer
    Public ReadOnly Property CreditNbr() As Integer
        Get
            Return _CreditNbr
        End Get
    End Property
    Private _CreditAmt As Decimal
    Public ReadOnly Property CreditAmt() As Decimal
        Get
            Return _CreditAmt
        End Get
    End Property
    Public ReadOnly Property LineItems As CommonTables.ItemLineDataTable
        Get
            Return Me.tbItems
        End Get
    End Property

#End Region

#Region "Methods"
    ''' <summary>
    ''' An empty or Nothing name raises ArgumentNullException, and a missing file raises
    ''' FileNotFoundException. Once past the name check, both tables are always created, even when
    ''' no branch below fills them.
    ''' </summary>
    Public Sub New(ByVal iAccountName As String, ByVal iFileName As String, ByVal csvexcelfileformat As String)
        Logger.log.Debug("Enter:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        If Len(iFileName) = 0 Then
            Dim ex As New ArgumentNullException("File Name is a required.")
            Throw ex
        End If

        AccountName = iAccountName

        tbInvoices = New CommonTables.InvoiceDataTable()
        tbItems = New CommonTables.ItemLineDataTable()

        If File.Exists(iFileName) Then
            ' Liberty and unmatched formats read the same file twice. The first pass uses the
            ' format name and yields invoices. The second uses the name with "_li" appended and
            ' yields item lines.
            Select Case BankAcctCommon.GetParseRoutine(csvexcelfileformat)

                Case "Liberty"
                    CSVFile.GenericParseCSVFile(iFileName, tbInvoices, csvexcelfileformat)
                    CSVFile.GenericParseCSVFile(iFileName, tbItems, csvexcelfileformat & "_li")
                    Dim dv1 As System.Data.DataView = New System.Data.DataView(tbInvoices)

                    Dim i As Integer
                    ' The i-th invoice gets ID i+1 and the i-th item line is pointed at it, so
                    ' three invoices get IDs 1, 2 and 3, paired with item rows 0, 1 and 2. The
                    ' item table needs at least as many rows as the invoice table for Rows(i) to
                    ' exist.
                    For i = 0 To tbInvoices.Count - 1
                        tbInvoices.Rows(i).Item("ID") = i + 1
                        tbItems.Rows(i).Item("InvoiceID") = i + 1
                    Next
                Case "Bloomberg"
                    CSVFile.ParseBloomberg(iFileName, tbInvoices, tbItems)
                Case "PriviTo"
                    CSVFile.ParseLannoRix(iFileName, tbInvoices, tbItems, csvexcelfileformat)
                Case "CALVELIAHolding"
                    CSVFile._ParseCALVELIAFile(iFileName, tbInvoices, tbItems, csvexcelfileformat)
                Case Else
                    ' Only the extension decides here. For .xls or .xlsx a message is shown and
                    ' nothing is parsed. Any other extension also leaves both tables empty, so
                    ' every total stays zero.
                    If Path.GetExtension(iFileName).ToLower.Equals(".csv") Then
                        CSVFile.GenericParseCSVFile(iFileName, tbInvoices, csvexcelfileformat)
                        CSVFile.GenericParseCSVFile(iFileName, tbItems, csvexcelfileformat & "_li")

                    ElseIf Path.GetExtension(iFileName).ToLower.Equals(".xls") Or Path.GetExtension(iFileName).ToLower.Equals(".xlsx") Then
                        Dim ExcelMessage As String = "Excel files are not supported.  Please save the excel as a CSV(MS-DOS) file."
                        MsgBox(ExcelMessage)
                    End If
            End Select

            'Save the DataTable so I can use the changed rows
            tbInvoices.AcceptChanges()
            tbItems.AcceptChanges()

            ' This runs after AcceptChanges, so the DueAmt and OrigAmt edits it makes show up as
            ' Modified rows.
            GetTransactionTotals()
        Else
            Logger.log.Error("File :  " & iFileName & " does not exist.")
            Dim ex As New FileNotFoundException("File does not exist.")
            Throw ex
        End If

        Logger.log.Debug("Exit:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

    Public Function GetCount() As Integer
        If tbInvoices Is Nothing Then
            Return 0
        Else
            Return tbInvoices.Count
        End If
    End Function

    Public Function GetEndDate() As Date
        Return EndDate
    End Function
    Public Function GetStartDate() As Date
        Return StartDate
    End Function
    Public Sub SetDateFormat(ByVal iDateFormat As BankAcctCommon.QIFDateFormat)
        myLocalDateFormat = iDateFormat
    End Sub
    Public Function GetDateFormat() As DateFormat
        Return myLocalDateFormat
    End Function
    Public Function GetList() As CommonTables.InvoiceDataTable
        Return tbInvoices
    End Function
    Public Function GetBankTran_TB() As CommonTables.InvoiceDataTable
        Return Me.tbInvoices
    End Function
#End Region

    Private Sub GetTransactionTotals()
        Logger.log.Debug("Enter:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        _CreditAmt = New Decimal()
        _CreditNbr = 0

        _DebitAmt = New Decimal()
        _DebitNbr = 0

        For Each row As CommonTables.ItemLineRow In tbItems
            ' A positive amount counts as a credit, while zero and negative amounts count as
            ' debits. Items 50, 0 and -20 give CreditAmt 50 over 1 row and DebitAmt -20 over 2
            ' rows.
            If row.Amount > 0 Then
                _CreditAmt = _CreditAmt + row.Amount
                _CreditNbr = _CreditNbr + 1
            Else
                _DebitAmt = _DebitAmt + row.Amount
                _DebitNbr = _DebitNbr + 1
            End If
        Next

        Dim dv As New DataView(tbItems)
        For Each row As CommonTables.InvoiceRow In tbInvoices
            dv.RowFilter = "InvoiceID =" + row.ID.ToString
            For Each drv As DataRowView In dv
                ' Amounts are added onto whatever DueAmt already holds from parsing. Starting from
                ' 0, items 40 and -10 leave it at 30, and OrigAmt then copies that value.
                row.DueAmt = row.DueAmt + CDec(drv("Amount"))
            Next
            row.OrigAmt = row.DueAmt
            If row.TxnDate > EndDate Then EndDate = row.TxnDate
            If row.TxnDate < StartDate Then StartDate = row.TxnDate
        Next
        Logger.log.Debug("Exit:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub
End Class
