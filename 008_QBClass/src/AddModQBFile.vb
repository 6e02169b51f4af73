Imports System.Reflection
Public Class AddModQBFile
    ''' <summary>
    ''' Set only by the OK handler; it decides both whether the dialog closes with an OK result and
    ''' whether GetData hands back any values.
    ''' </summary>
    Dim _QBSuccessful As Boolean
    ''' <summary>
    ''' Filled only on the online-edition path, and GetData returns this and _QBOEInstallID only
    ''' when the chosen version is the online edition.
    ''' </summary>
    Dim _QBOEConnTkt As String
    Dim _QBOEInstallID As String
    Dim _AppName As String
    ''' <summary>
    ''' Takes one of two paths based on the version text. The online edition needs only a company
    ''' name and description. Any other version needs all five fields. The outcome is recorded in
    ''' _QBSuccessful, and an exception from either path is rethrown to the caller, so the dialog is
    ''' not closed.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        If CB_QBVersion.Text.Equals("QuickBooks Online Edition") Then
            If TB_CompanyName.TextLength > 0 And TB_description.TextLength > 0 Then
                If MessageBox.Show("We are about to access QuickBooks Online Edition.  Please follow the prompts and complete the registration of the product with QuickBooks Online.", "Information", MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK Then
                    Try
                        Dim TempConnection As QBProvider
                        ' The year box is cleared and disabled for the online edition, so the year
                        ' argument is taken from the system clock instead.
                        TempConnection = New QBProvider(_AppName, AttendedMode.Unattended, CB_QBVersion.Text, Date.Now.Year.ToString, "US")
                        ' The connection is disposed straight away. Only its construction is used
                        ' here, and the registry values are then read with RetrieveQBOERegistry.
                        TempConnection.Dispose()
                        ' DoEvents lets the form process pending window messages between the
                        ' long-running QuickBooks and registry steps.
                        Windows.Forms.Application.DoEvents()
                        RetrieveQBOERegistry(_AppName, _QBOEConnTkt, _QBOEInstallID)
                        Windows.Forms.Application.DoEvents()
                        ' The flag is set before SetQBOERegistry runs. If that call throws, the
                        ' catch block resets it to False.
                        _QBSuccessful = True
                        SetQBOERegistry(_AppName, _QBOEConnTkt, _QBOEInstallID)
                        Windows.Forms.Application.DoEvents()
                    Catch ex As Exception
                        ' Any failure in the sequence calls ClearQBOERegistry for this application
                        ' name, marks the attempt unsuccessful and rethrows.
                        ClearQBOERegistry(_AppName)
                        _QBSuccessful = False
                        Throw ex
                    End Try

                End If
            Else
                MessageBox.Show("Please enter a company name and description of the QuickBooks File", "Missing Information")
            End If
        Else
            If TB_CompanyName.TextLength > 0 And TB_description.TextLength > 0 And CB_QBVersion.Text.Length > 0 And CB_QBYear.Text.Length > 0 And TB_File.TextLength > 0 Then

                If MessageBox.Show("We are about to access QuickBooks.  Please open QuickBooks with the company file selected.  Follow the prompts and allow unattended access to the QuickBooks File.", "Information", MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK Then
                    Dim TempConnection As QBProvider = Nothing
                    Try
                        Windows.Forms.Application.DoEvents()
                        ' For desktop versions, the version and year come from the combo boxes. A
                        ' session that begins on the chosen file without throwing counts as
                        ' success.
                        TempConnection = New QBProvider(_AppName, AttendedMode.Unattended, CB_QBVersion.Text, CB_QBYear.Text, "US")
                        Windows.Forms.Application.DoEvents()
                        TempConnection.BeginSession(TB_File.Text)
                        Windows.Forms.Application.DoEvents()
                        _QBSuccessful = True
                        Windows.Forms.Application.DoEvents()
                    Catch ex As Exception
                        _QBSuccessful = False
                        Throw ex
                    Finally
                        ' The Finally block disposes the connection whether BeginSession succeeded
                        ' or not. The Nothing check covers a constructor that threw before the
                        ' variable was assigned.
                        If TempConnection IsNot Nothing Then TempConnection.Dispose()
                    End Try

                End If
            Else
                MessageBox.Show("Please fill in all the QuickBooks company file information.", "Missing Information")
            End If

        End If


        ' If the user cancelled the prompt or fields were missing, the flag is unchanged and the
        ' form stays open for correction.
        If _QBSuccessful Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub
    Public Sub test()
        Dim z = "adfa"

    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' The dialog result is set before the fields are cleared and the form closes.
        ' _QBSuccessful is not reset here.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ClearData()
        Me.Close()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub CB_QBVersion_SelectedValueChanged(sender As Object, e As EventArgs) Handles CB_QBVersion.SelectedValueChanged
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Choosing the online edition blanks and disables the file and year inputs, because that
        ' path never uses them. Choosing another version re-enables them but leaves them empty.
        If CB_QBVersion.Text.Equals("QuickBooks Online Edition") Then
            TB_File.Enabled = False
            TB_File.Text = ""
            Btn_SelectFolder.Enabled = False
            CB_QBYear.Enabled = False
            CB_QBYear.Text = ""
        Else
            TB_File.Enabled = True
            Btn_SelectFolder.Enabled = True
            CB_QBYear.Enabled = True
        End If
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub Btn_SelectFolder_Click(sender As Object, e As EventArgs) Handles Btn_SelectFolder.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        If OFD_SelectQBFile.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            TB_File.Text = OFD_SelectQBFile.FileName
        End If
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub
    ''' <summary>
    ''' Fills the form's inputs from existing values so a saved entry can be edited. It does not
    ''' touch the success flag or the stored ticket and install id.
    ''' </summary>
    Public Sub SetData(ByVal companyname As String,
                       ByVal description As String,
                       ByVal filename As String,
                       ByVal version As String,
                       ByVal year As String)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        TB_description.Text = description
        TB_CompanyName.Text = companyname
        TB_File.Text = filename
        CB_QBVersion.Text = version
        CB_QBYear.Text = year
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub
    Public Sub ClearData()
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        TB_description.Text = ""
        TB_CompanyName.Text = ""
        TB_File.Text = ""
        CB_QBVersion.Text = ""
        CB_QBYear.Text = ""
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub
    ''' <summary>
    ''' Fills the ByRef arguments and returns True only after a successful OK attempt. Otherwise it
    ''' returns False and leaves the arguments unchanged. For non-online versions, conntkt and
    ''' installid come back as empty strings.
    ''' </summary>
    Public Function GetData(ByRef companyfilename As String,
                            ByRef description As String,
                            ByRef fullfilename As String,
                            ByRef version As String,
                            ByRef year As String,
                            ByRef conntkt As String,
                            ByRef installid As String) As Object
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        If _QBSuccessful = True Then
            description = TB_description.Text
            fullfilename = TB_File.Text
            version = CB_QBVersion.Text
            year = CB_QBYear.Text
            companyfilename = TB_CompanyName.Text
            If version.Equals("QuickBooks Online Edition") Then
                conntkt = _QBOEConnTkt
                installid = _QBOEInstallID
            Else
                conntkt = ""
                installid = ""
            End If
            Return (True)
        Else
            Return (False)
        End If
    End Function
    ''' <summary>
    ''' The application name passed in here is the identifier later given to QBProvider and to the
    ''' registry helpers.
    ''' </summary>
    Public Sub New(ByVal appname As String)
        InitializeComponent()
        _AppName = appname
    End Sub
End Class
