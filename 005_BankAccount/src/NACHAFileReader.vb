' Parses a fixed-width NACHA file into bank transaction rows in two passes. The first pass reads
' each line and dispatches on its record-type character to build header, entry, addenda and
' control objects. Each entry is tagged with the batch number and company ID of the batch header
' read most recently, and each addenda is attached to the most recent entry. The second pass
' matches each entry to its batch header by batch number, takes the effective date and entry
' description from that header, and appends one row per entry to the given table. The Read
' functions cut fields at fixed zero-based offsets and divide money fields by 100 to turn cents
' into units.
Imports System.IO
Imports System.Text.RegularExpressions
Imports VelvoTix.CommonClasses
Public Module NACHAFileReader
    '1 File Header
    '5 Batch Header
    '6 Entry Detail
    '7 Addenda
    '8 Batch Control
    Public Sub _ParseNacha(ByVal fileName As String, ByRef iAcctName As String, ByRef transactions As CommonTables.BankTransactionsDataTable, ByRef oStartDate As Date, ByRef oEndDate As Date)

        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        Dim rgxNonDigits As Regex = New Regex("[^0-9]")
        Dim tempFileName As String = Path.GetDirectoryName(fileName) & "\temp" & DateTime.Now.Millisecond.ToString & Path.GetExtension(fileName)

        Dim FileIn As New Microsoft.VisualBasic.FileIO.TextFieldParser(fileName)
        Dim myAccts As New Dictionary(Of String, String)
        Dim Line As String
        Dim fieldSplit As Integer = 0
        Dim aTran As CommonTables.BankTransactionsRow

        Dim currentBatchHeader As String = String.Empty
        Dim currentBatchCompID As String = String.Empty
        Dim sHoldRef As String = String.Empty
        Dim sHold As String

        Dim BatchHeaders As New Dictionary(Of String, BatchHeader)
        Dim aBatchHeader As BatchHeader

        Dim EntryDetails As New ArrayList()
        Dim aEntryDetail As EntryDetail = Nothing

        Dim Addendas As Addenda

        Dim BatchControls As New ArrayList()
        Dim aBatchControl As BatchControl

        Dim FileHeader As New FileHeader

        Dim ThisBatchHeader As BatchHeader

        Do While Not FileIn.EndOfData

            Try
                Line = FileIn.ReadLine

                ' Only record types 1, 5, 6, 7 and 8 are handled, and lines starting with any
                ' other character are passed over.
                Select Case Line(0)
                    '1 File Header
                    Case "1"c
                        FileHeader = ReadFileHeader(Line)
                    '5 Batch Header
                    Case "5"c
                        aBatchHeader = ReadBatchHeader(Line)
                        ' The batch context is set before the duplicate check, so a repeated batch
                        ' number still tags the entries that follow it. The dictionary, however,
                        ' keeps the first header's date and description for that number.
                        currentBatchHeader = aBatchHeader.BatchNumber
                        currentBatchCompID = aBatchHeader.CompanyID
                        If Not aBatchHeader Is Nothing And Not BatchHeaders.ContainsKey(aBatchHeader.BatchNumber) Then
                            BatchHeaders.Add(aBatchHeader.BatchNumber, aBatchHeader)
                        End If
                    '6 Entry Detail
                    Case "6"c
                        aEntryDetail = ReadEntryDetail(Line)
                        aEntryDetail.BatchNumber = currentBatchHeader
                        If Not aEntryDetail Is Nothing Then
                            EntryDetails.Add(aEntryDetail)
                            aEntryDetail.BatchNumber = currentBatchHeader
                            aEntryDetail.CompanyId = currentBatchCompID
                        End If
                    '7 Addenda
                    Case "7"c
                        Addendas = ReadAddenda(Line)
                        ' An addenda attaches to the last entry read, even one from an earlier
                        ' batch. Addenda lines not starting with 705 come back as Nothing and are
                        ' dropped.
                        If Not Addendas Is Nothing And Not aEntryDetail Is Nothing Then
                            aEntryDetail.hasAddenda = True
                            aEntryDetail.Addenda.Add(Addendas)
                        End If
                    '8 Batch Control
                    Case "8"c
                        aBatchControl = ReadBatchControl(Line)
                        If Not aBatchControl Is Nothing Then
                            BatchControls.Add(aBatchControl)
                            ' After the context is cleared, an entry that appears before the next
                            ' batch header gets an empty batch number, and the second pass rejects
                            ' it with an exception.
                            currentBatchHeader = String.Empty
                            currentBatchCompID = String.Empty
                        End If
                End Select
            Catch ex As Exception
                MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
            End Try
        Loop
        FileIn.Close()

        Dim BatchNumberOfEntry As String
        For Each aEntryDetail In EntryDetails

            BatchNumberOfEntry = aEntryDetail.BatchNumber
            If BatchHeaders.ContainsKey(BatchNumberOfEntry) Then
                ThisBatchHeader = BatchHeaders(BatchNumberOfEntry)
            Else
                Logger.log.Error("Error processing NACHA file. Entry's batch number not found. Entry batch number: " & BatchNumberOfEntry)
                Throw New Exception("Error processing NACHA file. Entry's batch number not found. Entry batch number: " & BatchNumberOfEntry)
            End If

            aTran = transactions.NewBankTransactionsRow

            aTran.TranDate = ThisBatchHeader.EffectiveDate
            aTran.Amount = aEntryDetail.Amount
            ' Both parts are fixed-width slices, so the memo keeps their trailing padding.
            aTran.Memo = ThisBatchHeader.CompanyEntryDescription & " " & aEntryDetail.RecevingName

            If aEntryDetail.Addenda.Count > 0 Then
                sHold = String.Empty
                For Each sAdde As Addenda In aEntryDetail.Addenda
                    ' Payment information from each addenda is joined with no separator, in the
                    ' order the lines appeared.
                    sHold &= sAdde.PaymentInformation
                Next
                aTran.Memo &= " " & sHold
            End If

            aTran.BankAcct = iAcctName
            ' Codes 22 and 32 always end up negative with type Check, and 27 and 37 always end up
            ' positive with type Deposit. The amount parsed from ten digits is non-negative, so it
            ' is the first branch that flips the sign. Any other code keeps the parsed amount and
            ' leaves TranType unset.
            If aEntryDetail.TransactionCode = "22" Or aEntryDetail.TransactionCode = "32" Then
                If aTran.Amount > 0 Then aTran.Amount = -aTran.Amount
                aTran.TranType = "Check"
            ElseIf aEntryDetail.TransactionCode = "27" Or aEntryDetail.TransactionCode = "37" Then
                aTran.TranType = "Deposit"
                If aTran.Amount < 0 Then aTran.Amount = -aTran.Amount
            End If

            transactions.AddBankTransactionsRow(aTran)
        Next

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

    End Sub

    ''' <summary>
    ''' Only the nine characters at offset 4 are read, and ImmediateOrigin stays empty.
    ''' </summary>
    Private Function ReadFileHeader(ByVal line As String) As FileHeader
        Dim FileHeader As New FileHeader
        FileHeader.ImmediateDestination = line.Substring(4, 9)
        Return FileHeader
    End Function

    Private Function ReadBatchHeader(ByVal line As String) As BatchHeader
        If line.Substring(0, 1) = "5" Then
            Dim BH As New BatchHeader
            BH.ServiceClassCode = line.Substring(1, 3)
            BH.CompanyName = line.Substring(4, 16)
            BH.CompanyDescretionaryData = line.Substring(20, 20)
            BH.CompanyID = line.Substring(40, 10)
            BH.StandardEntryClass = line.Substring(50, 3)
            BH.CompanyEntryDescription = line.Substring(53, 10)
            ' The date is YYMMDD at offset 69, and the year is built by prefixing 20, so yy
            ' becomes 20yy. Non-digit or out-of-range parts throw, and the loop then skips the
            ' line.
            BH.EffectiveDate = New Date(CInt("20" & line.Substring(69, 2)), CInt(line.Substring(71, 2)), CInt(line.Substring(73, 2)))
            BH.OriginatorStatusCode = line.Substring(78, 1)
            BH.OriginatingDFIId = line.Substring(79, 8)
            ' The batch number is seven characters at offset 87, so the line must be at least 94
            ' characters long or Substring throws.
            BH.BatchNumber = line.Substring(87, 7)
            Return BH
        Else
            Return Nothing
        End If
    End Function

    Private Function ReadBatchControl(ByVal line As String) As BatchControl
        If line.Substring(0, 1) = "8" Then
            Dim BC As New BatchControl
            BC.CompanyId = line.Substring(44, 10)
            ' Totals are twelve digits in cents, so 000000012345 becomes 123.45.
            BC.TotalDebit = Double.Parse(line.Substring(20, 12)) / 100
            BC.TotalCredit = Double.Parse(line.Substring(32, 12)) / 100
            BC.OriginatingDFIId = line.Substring(79, 8)
            BC.BatchNumber = line.Substring(87, 7)
            Return BC
        Else
            Return Nothing
        End If
    End Function

    Private Function ReadEntryDetail(ByVal line As String) As EntryDetail
        If line.Substring(0, 1) = "6" Then
            Dim ED As New EntryDetail
            ED.TransactionCode = line.Substring(1, 2)
            ED.ReceivingDFI = line.Substring(3, 9)
            ' Spaces and leading zeros are stripped, so "0000098765" followed by padding becomes
            ' "98765".
            ED.DFIAccountNumber = line.Substring(12, 17).Trim.TrimStart("0"c)
            ' The amount is ten digits in cents, so 0000012345 becomes 123.45.
            ED.Amount = Double.Parse(line.Substring(29, 10)) / 100
            ED.IndividualIdentificationNumber = line.Substring(39, 15)
            ED.RecevingName = line.Substring(54, 22)
            ED.DiscretionaryData = line.Substring(76, 2)
            ' This flag comes from the indicator character, and the parse loop also sets it when
            ' an addenda line actually follows.
            ED.hasAddenda = line.Substring(78, 1) = "1"
            ED.TraceNumber = line.Substring(79, 15)
            Return ED
        Else
            Return Nothing
        End If
    End Function

    Private Function ReadAddenda(ByVal line As String) As Addenda
        If line.Substring(0, 3) = "705" Then
            Dim A As New Addenda
            A.PaymentInformation = line.Substring(3, 80)
            A.Sequence = Integer.Parse(line.Substring(83, 4))
            A.TraceNumber = line.Substring(87, 7)
            Return A
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' These classes are plain field holders filled by the Read functions. EntryDetail.Addenda
    ''' collects Addenda objects in file order, and the second pass joins them into the memo.
    ''' </summary>
    Public Class FileHeader
        Public ImmediateDestination As String
        Public ImmediateOrigin As String
    End Class

    Public Class BatchHeader
        Public ServiceClassCode As String
        Public CompanyName As String
        Public CompanyDescretionaryData As String
        Public CompanyID As String
        Public StandardEntryClass As String
        Public CompanyEntryDescription As String
        Public CompanyDescriptiveDate As String
        Public EffectiveDate As Date
        Public OriginatorStatusCode As String
        Public OriginatingDFIId As String
        Public BatchNumber As String

        Public EntryDetails As New ArrayList()
    End Class

    Public Class BatchControl
        Public TotalDebit As Double
        Public TotalCredit As Double
        Public CompanyId As String
        Public OriginatingDFIId As String
        Public BatchNumber As String
    End Class

    Public Class EntryDetail
        Public TransactionCode As String
        Public ReceivingDFI As String
        Public CheckDigit As String
        Public DFIAccountNumber As String
        Public Amount As Double
        Public IndividualIdentificationNumber As String
        Public RecevingName As String
        Public DiscretionaryData As String
        Public hasAddenda As Boolean
        Public TraceNumber As String

        Public Addenda As New ArrayList()
        Public BatchNumber As String

        Public CompanyId As String
    End Class

    Public Class Addenda
        Public PaymentInformation As String
        Public Sequence As Integer
        Public TraceNumber As String
    End Class

End Module
