Imports System.Web
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonFucntions

''' <summary>
''' Form hosting the browser control wbReg. It shows an error page from the server and ends the
''' dialog once the page reports a result. SetData must run before SetURL, because SetURL builds its
''' query from the fields SetData stores.
''' </summary>
Public Class webQBError
    Private _ServiceName As String
    Private _FI_CS_URL As String
    Private _FSPID As String
    Private _BusinessId As Integer

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeConfig()
    End Sub

    ''' <summary>
    ''' Stores the values and then runs InitializeConfig again. The constructor ran it while
    ''' _ServiceName was still Nothing, so the title only read " vX.Y" until now.
    ''' </summary>
    Public Sub SetData(serviceName As String, businessid As Integer, fi_cs_url As String, ByVal fspid As String)
        _ServiceName = serviceName
        _FSPID = fspid
        _FI_CS_URL = fi_cs_url
        _BusinessId = businessid
        InitializeConfig()
    End Sub

    Private Sub InitializeConfig()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' The title is the service name plus the major and minor version. For example, "Sync" at
        ' version 3.2 gives "Sync v3.2".
        Me.Text = _ServiceName & " v" & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Sub SetURL(errorNbr As String, ByVal errorMsg As String)
        Dim url As String
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' _FSPID is kept as a string and parsed here so it can be zero-padded. "7" becomes "0007".
        ' Int32.Parse throws if the value is Nothing or not numeric.
        Dim fspID As Integer = Int32.Parse(_FSPID)
        Dim productname As String = My.Application.Info.ProductName.Replace(" ", "") 'Was Proper, changed to replace due to eZ Import being spaced between "e" and "Z".
        Dim tmpVal As String = _FI_CS_URL
        ' The base URL is joined directly to the product name, so it needs its own trailing
        ' separator. Only ErrorMsg is URL-encoded; errorNbr goes in as given. With FSPID 7 and
        ' BusinessId 42, the query reads "FSPID=0007&Businessid=0042&...".
        url = tmpVal & productname & "/gsQBError.aspx?FSPID=" & fspID.ToString("0000") & "&Businessid=" & _BusinessId.ToString("0000") & "&ProductName=" & productname & "&ErrorCode=" & errorNbr & "&ErrorMsg=" & HttpUtility.UrlEncode(errorMsg)
        Me.wbReg.Navigate(url)
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Sizes the form to the loaded page, then checks the hidden result fields the page sets.
    ''' </summary>
    Private Sub wbReg_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles wbReg.DocumentCompleted
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim doc As HtmlDocument = CType(sender, WebBrowser).Document
        ' Page width 850 gives 875, which is not above 900. Scroll bars go off and the form
        ' becomes 856 wide. The height block below sets ScrollBarsEnabled again, so its decision
        ' wins.
        If doc.Window.Size.Width + 25 > 900 Then
            Me.wbReg.ScrollBarsEnabled = True
        Else
            Me.wbReg.ScrollBarsEnabled = False
            Me.Width = doc.Window.Size.Width + 6
        End If
        If (doc.Window.Size.Height + 25 > 700) Then
            Me.wbReg.ScrollBarsEnabled = True
            ' The page is too tall but narrow enough, so the form width becomes page width + 23,
            ' replacing the +6 set above. At width 875 the sum is exactly 900, which is not below
            ' 900, so the +6 width stays.
            If (doc.Window.Size.Width + 25 < 900) Then
                Me.Width = doc.Window.Size.Width + 23
            End If
        Else
            Me.wbReg.ScrollBarsEnabled = False
            Me.Height = doc.Window.Size.Height + 25
        End If

        ' Status "Success" with action "TryAgain" returns OK. Success with any other action, or
        ' with no hdnAction element, returns Cancel. Any other status leaves the form open.
        If doc.GetElementById("hdnStatus") IsNot Nothing AndAlso doc.GetElementById("hdnStatus").GetAttribute("Value") = "Success" Then
            If doc.GetElementById("hdnAction") IsNot Nothing AndAlso doc.GetElementById("hdnAction").GetAttribute("Value") = "TryAgain" Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
            ' Disposing ends the dialog. The DialogResult set just above is what the caller's
            ' ShowDialog receives.
            Me.Dispose()
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub wbRegistration_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Logger.log.Debug("Showing QB Access Error page.")
    End Sub
End Class
