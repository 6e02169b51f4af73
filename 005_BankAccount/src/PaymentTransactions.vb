' Loads payments from a CSV file into a typed table and derives credit and debit totals and a date
' range from it. The constructor checks the file name and that the file exists, parses only .csv
' files, and commits the rows with AcceptChanges. It then runs GetTransactionTotals once, and the
' accessors return those results and the live table.
Imports System.IO
Imports VelvoTix.CommonClasses
Public Class PaymentTransactions

#Region "Data Members"


    ''' <summary>
    ''' Start begins after any real date and End before any, so the first dated row sets both. With
    ''' no rows, Start stays later than End. These fields belong to each instance, so the range
    ''' covers only the file loaded by that instance.
    ''' </summary>
    Private StartDate As Date = "1-1-2100"
    Private EndDate As Date = "1-1-1900"
    ''' <summary>
    ''' Unlike the dates, this is shared, so it keeps the name passed to the most recent constructor
    ''' call of any instance.
    ''' </summary>
    Private Shared AccountName As String
    Private Shared TRNCount As Integer

    Private tbPayments As CommonTables.PaymentDataTable

    Protected log As log4net.ILog = log4net.LogManager.GetLogger("Root")

    Private _DebitNbr As Integer
    Public ReadOnly Property DebitNbr() As Integer
        Get
            Return _DebitNbr
        End Get
    End Property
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

#End Region
#Region "Methods"

    ''' <summary>
    ''' An empty or Nothing name raises ArgumentNullException, and a missing file raises
    ''' FileNotFoundException. Once past the name check the table is always created, so Payments
    ''' never returns Nothing after construction succeeds.
    ''' </summary>
    Public Sub New(ByVal iAccountName As String, ByVal iFileName As String, ByVal csvexcelfileformat As String)
        Logger.log.Debug("Enter:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        If Len(iFileName) = 0 Then
            Dim ex As New ArgumentNullException("File Name is a required.")
            Throw ex
        End If


        AccountName = iAccountName

        tbPayments = New CommonTables.PaymentDataTable()

        If File.Exists(iFileName) Then
            ' The extension decides the path. For .xls and .xlsx a message is shown and nothing is
            ' parsed. Any other non-CSV extension is also left unparsed, so the table is empty and
            ' all totals are zero.
            If Path.GetExtension(iFileName).ToLower.Equals(".csv") Then
                CSVFile.GenericParseCSVFile(iFileName, tbPayments, csvexcelfileformat)

            ElseIf Path.GetExtension(iFileName).ToLower.Equals(".xls") Or Path.GetExtension(iFileName).ToLower.Equals(".xlsx") Then
                Dim ExcelMessage As String = "Excel files are not supported.  Please save the excel as a CSV(MS-DOS) file."
                MsgBox(ExcelMessage)
            End If

            'Save the DataTable so I can use the changed rows
            tbPayments.AcceptChanges()

            ' Totals are computed only here, so later edits made through Payments do not update
            ' them.
            GetTransactionTotals()
        Else
            Logger.log.Error("File :  " & iFileName & " does not exist.")
            Dim ex As New FileNotFoundException("File does not exist.")
            Throw ex
        End If

        Logger.log.Debug("Exit:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

    Public Function GetCount() As Integer
        If tbPayments Is Nothing Then
            Return 0
        Else
            Return tbPayments.Count
        End If
    End Function

    Public Function GetEndDate() As Date
        Return EndDate
    End Function
    Public Function GetStartDate() As Date
        Return StartDate
    End Function

    Public Function Payments() As CommonTables.PaymentDataTable
        Return tbPayments
    End Function

#End Region

    ''' <summary>
    ''' Resets the four totals, then scans every payment once for both the sums and the date range.
    ''' </summary>
    Private Sub GetTransactionTotals()
        Logger.log.Debug("Enter:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        _CreditAmt = New Decimal()
        _CreditNbr = 0

        _DebitAmt = New Decimal()
        _DebitNbr = 0

        For Each row As CommonTables.PaymentRow In tbPayments
            ' Rows whose Amount reads as DBNull are left out of the counts, the sums and the date
            ' range alike.
            If Not IsDBNull(row.Amount) Then
                ' Zero goes to the debit side, so amounts 100, 0 and -25 give CreditAmt 100 over 1
                ' row and DebitAmt -25 over 2 rows.
                If row.Amount > 0 Then
                    _CreditAmt = _CreditAmt + row.Amount
                    _CreditNbr = _CreditNbr + 1
                Else
                    _DebitAmt = _DebitAmt + row.Amount
                    _DebitNbr = _DebitNbr + 1
                End If
                If row.TranDate > EndDate Then EndDate = row.TranDate
                If row.TranDate < StartDate Then StartDate = row.TranDate
            End If
        Next
        Logger.log.Debug("Exit:" & TypeName(Me) & "->" & System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

End Class
