Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonFucntions

''' <summary>
''' Form whose browser wbReg loads the welcome/registration page. When the page reports
''' "Registered", it saves a registration configuration built from the page's hidden fields.
''' </summary>
Public Class webRegistration
    Private _ServiceName As String
    Private _FI_CS_URL As String
    Private _FSPID As Integer
    Private _AppDataPath As String
    Private _GRegConfig As RegConfiguration.RegistrationConfig
    ''' <summary>
    ''' Starts True and is cleared only after a successful registration. Any other way out of the
    ''' form leaves it True for the caller.
    ''' </summary>
    Private _ExitApp As Boolean = True

    Public ReadOnly Property ExitApp() As Boolean
        Get
            Return _ExitApp
        End Get
    End Property

    ''' <summary>
    ''' The fields must be set before InitializeConfig, because it builds the start URL from them.
    ''' The logger is set up after navigation has already been requested.
    ''' </summary>
    Public Sub SetData(serviceName As String, appdatapath As String, fi_cs_url As String, fspid As Integer)
        _ServiceName = serviceName
        _FSPID = fspid
        _FI_CS_URL = fi_cs_url
        _AppDataPath = appdatapath

        InitializeConfig()
        Dim oLogger As New Logger
        oLogger.Setlogger("Registration-Log")
        Logger.log.Info("Started Application")
    End Sub

    Public Sub New()
        ' This call is required by the designer.    
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.    
    End Sub

    Private Sub InitializeConfig()
        Me.Text = _ServiceName & " v" & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString
        Dim url As String
        Dim productname As String = My.Application.Info.ProductName.Replace(" ", "") 'Was Proper, changed to replace due to eZ Import being spaced between "e" and "Z".
        Dim tmpVal As String = _FI_CS_URL
        ' Only FSPID goes into this URL, padded to four digits, so 7 becomes "0007". No business
        ' id is sent.
        url = tmpVal & productname & "/gsWelcome.aspx?FSPID=" & _FSPID.ToString("0000") & "&ProductName=" & productname
        ' Assigning Url starts navigation. Each page that loads raises DocumentCompleted.
        Me.wbReg.Url = New Uri(url)

        'Make sure Javascript is enabled
        If CommonFunctions.IsJavascriptEnabled = False Then
            ' Warns only. Navigation continues whether or not JavaScript is on.
            MessageBox.Show("Javascript is not enabled.  Please enable javascript within Internet Explorer.")
        End If
    End Sub

    ''' <summary>
    ''' Navigates to any URL. The result passes through the same DocumentCompleted handling as the
    ''' start page.
    ''' </summary>
    Public Sub SetURL(url As String)
        Me.wbReg.Navigate(url)
    End Sub

    Private Sub wbReg_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles wbReg.DocumentCompleted
        Dim doc As HtmlDocument = CType(sender, WebBrowser).Document
        ' The limits are 950 wide and 800 tall. Widths of 100 or less and heights of 200 or less
        ' leave the form size unchanged. For example, height 500 gives 525, which is within the
        ' limit, so the form height becomes 550.
        If doc.Window.Size.Width + 25 > 950 Then
            Me.wbReg.ScrollBarsEnabled = True
        Else
            Me.wbReg.ScrollBarsEnabled = False
            If doc.Window.Size.Width > 100 Then Me.Width = doc.Window.Size.Width + 10
        End If
        If doc.Window.Size.Height + 25 > 800 Then
            Me.wbReg.ScrollBarsEnabled = True
        Else
            Me.wbReg.ScrollBarsEnabled = False
            If doc.Window.Size.Height > 200 Then Me.Height = doc.Window.Size.Height + 50
        End If

        ' GetAttribute is called on each element without a Nothing check. Every page loaded here
        ' therefore needs an hdnAction element, and the "Registered" branch also needs each hidden
        ' field it reads.
        If doc.GetElementById("hdnAction").GetAttribute("Value") = "Registered" Then

            Dim srv As Address = New Address()
            ' The address and the contact fields the page does not supply are stored as empty
            ' strings.
            srv.SetFullAddress("", "", "", "", "", "")

            Dim br As CommonStructs.BusinessRegInfo
            br = New CommonStructs.BusinessRegInfo
            br.BusinessName = ""
            br.BusinessType = ""
            br.ContactSuffix = ""
            br.ContactTitle = ""

            br.PhoneExt = ""
            br.PhoneNbr = ""
            br.ContactFirstName = doc.GetElementById("hdnFirstName").GetAttribute("Value")
            br.ContactLastName = doc.GetElementById("hdnLastName").GetAttribute("Value")
            br.Email = doc.GetElementById("hdnEmail").GetAttribute("Value")
            br.SoftwareVersion = doc.GetElementById("hdnQBVersion").GetAttribute("Value")
            br.SoftwareYear = doc.GetElementById("hdnQBYear").GetAttribute("Value")

            _GRegConfig = New RegConfiguration.RegistrationConfig
            _GRegConfig.FIName = ""
            ' Int32.Parse throws unless hdnBusinessID holds an integer. If it throws, nothing is
            ' written.
            _GRegConfig.BusinessID = Int32.Parse(doc.GetElementById("hdnBusinessID").GetAttribute("Value"))
            _GRegConfig.Addr = srv
            _GRegConfig.BusRegInfo = br
            _GRegConfig.CountryCode = doc.GetElementById("hdnQBCountry").GetAttribute("Value")
            _GRegConfig.FSPID = _FSPID
            _GRegConfig.ProductName = My.Application.Info.ProductName
            _GRegConfig.RegStatus = RegCommon.ClientStatus.Registered
            ' SetPath comes before Write so the configuration is saved under the application data
            ' path passed to SetData.
            _GRegConfig.SetPath(_AppDataPath)
            _GRegConfig.Write()

            ' The form is hidden rather than disposed, so the caller can still read ExitApp (now
            ' False) from this instance.
            _ExitApp = False
            Me.Hide()
        End If
    End Sub

    Private Sub wbRegistration_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
    End Sub
End Class
