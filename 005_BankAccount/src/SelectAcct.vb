''' <summary>
''' The caller reads RowSelected after DialogResult OK. It stays 0, the first account, if the user
''' never changes rows.
''' </summary>
Public Class SelectAcct

    ' Select Account  is a generic form that is used when importing files from multi-account institutions such 
    ' as Bank of America.  This form, along with the functionality to move transactions between to accounts, enables
    ' a user to import an account from one account and move the transactions to another.

    ' Typical scenario
    '   User wants to import transactions from a CC account to the deposit account.
    '   User downloads the file importing all accounts.
    '   User imports the file when Select Account is called.  The user selects the DEPOST account.
    '   After importing, user moves the imported transactions to the CC account.

    ' Select Account form is used to prompt the user to select which account he wants to import.

    ' Select Account form will be called before the call to parse the file.  All accounts in the file will be presented
    ' to the user.  If the import file contains one or more checking and one or more CC account, it is most logical to
    ' configure the account which matches the ReportType->Not Used, Invoice, Bill, Add To Cost, Amortize, Other, Asset-Bank Correction

    ' If the ReportType->Not Used ... the account will be presented as an option.
    ' If the user selects to import that account, and the account is matched to a CoA acct, then the Account configured to ReportType =  bank account
    ' will be displayed and review transactions will be move to that account.

    Public RowSelected As Integer = 0

    ''' <summary>
    ''' Only this button returns OK; closing the dialog any other way leaves Cancel.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rows are added in list order, so RowSelected also indexes BankAccts. Each item must be an
    ''' AccountInfo, or the loop cast throws.
    ''' </summary>
    Public Sub LoadAccounts(ByVal BankAccts As ArrayList)
        Dim acct As New BankAcctCommon.AccountInfo
        Dim mIdx As Integer
        For Each acct In BankAccts
            mIdx = AcctDG.Rows.Add()
            AcctDG.Rows(mIdx).Cells(0).Value = acct.AcctType
            AcctDG.Rows(mIdx).Cells(1).Value = acct.AcctID
            AcctDG.Rows(mIdx).Tag = mIdx

        Next
        AcctDG.Refresh()
    End Sub

    ''' <summary>
    ''' Also fires when the grid first makes a row current.
    ''' </summary>
    Private Sub AcctDG_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AcctDG.RowEnter
        RowSelected = CInt(AcctDG.Rows(e.RowIndex).Tag)
    End Sub
End Class
