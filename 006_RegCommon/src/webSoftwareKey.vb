Imports System.Windows.Forms
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonFucntions

''' <summary>
''' Form whose browser wbSoftware loads the software-key page. It acts on the page's reported
''' action: demo, validated key, or exit.
''' </summary>
Public Class webSoftwareKey
    Private _ServiceName As String
    Private _FI_CS_URL As String
    Private _FSPID As Integer
    Private _BusinessId As Integer
    Private _AppDataPath As String
    ''' <summary>
    ''' Passed to SoftwareKey.IsUserSpecific when a validated key is saved. It must be set before
    ''' the page reports "KeyValidated".
    ''' </summary>
    Public IsUserStore As Boolean = False
    ''' <summary>
    ''' Stays True unless the page reports "KeyValidated".
    ''' </summary>
    Private _IsDemo As Boolean = True

    Public ReadOnly Property IsDemo() As Boolean
        Get
            Return _IsDemo
        End Get
    End Property

    ''' <summary>
    ''' Set False by the Demo and KeyValidated actions. Set True by the Exit action and whenever the
    ''' form closes.
    ''' </summary>
    Private _ExitApp As Boolean = True

    ''' <summary>
    ''' Writable so the caller can reset the flag between uses.
    ''' </summary>
    Public Property ExitApp() As Boolean
        Get
            Return _ExitApp
        End Get
        Set(value As Boolean)
            _ExitApp = value
        End Set
    End Property

    ''' <summary>
    ''' Fields are stored before InitializeConfig builds the page URL from them.
    ''' </summary>
    Public Sub SetData(serviceName As String, appdatapath As String, businessid As Integer, fi_cs_url As String, fspid As Integer)
        _ServiceName = serviceName
        _FSPID = fspid
        _FI_CS_URL = fi_cs_url
        _BusinessId = businessid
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
        ' FSPID is padded but BusinessID is not. FSPID 7 and business 42 give
        ' "FSPID=0007&BusinessID=42".
        url = tmpVal & productname & "/gsSoftwareKey.aspx?FSPID=" & _FSPID.ToString("0000") & "&BusinessID=" & _BusinessId.ToString() & "&ProductName=" & productname
        Me.wbSoftware.Url = New Uri(url)
    End Sub

    Public Sub SetURL(url As String)
        Me.wbSoftware.Navigate(url)
    End Sub

    ''' <summary>
    ''' The limits are 900 wide and 600 tall. As in the width block, the height block's
    ''' ScrollBarsEnabled setting overrides the first one.
    ''' </summary>
    Private Sub wbReg_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles wbSoftware.DocumentCompleted
        Dim doc As HtmlDocument = CType(sender, WebBrowser).Document
        If doc.Window.Size.Width + 25 > 900 Then
            Me.wbSoftware.ScrollBarsEnabled = True
        Else
            Me.wbSoftware.ScrollBarsEnabled = False
            If doc.Window.Size.Width > 100 Then Me.Width = doc.Window.Size.Width + 10
        End If
        If doc.Window.Size.Height + 25 > 600 Then
            Me.wbSoftware.ScrollBarsEnabled = True
        Else
            Me.wbSoftware.ScrollBarsEnabled = False
            If doc.Window.Size.Height > 200 Then Me.Height = doc.Window.Size.Height + 50
        End If

        ' hdnAction is read before the status check, and neither element is checked for Nothing.
        ' Every page loaded here needs both hdnAction and hdnStatus.
        Dim rawAction As String = doc.GetElementById("hdnAction").GetAttribute("Value")
        ' If the status is not "Success", nothing changes and the form stays shown.
        If doc.GetElementById("hdnStatus").GetAttribute("Value") = "Success" Then
            Select Case rawAction
                Case "Demo"
                    _IsDemo = True
                    Logger.log.Info("Demo of software valdiated.")


                    _ExitApp = False
                    Me.Hide()
                Case "KeyValidated"
                    _IsDemo = False
                    Dim tmpVal As String = doc.GetElementById("hdnSoftwareKey").GetAttribute("Value")
                    ' The key is split on hyphens and four parts are passed on. "A-B-C-D" works;
                    ' fewer than four parts throws when sk(3) is read.
                    Dim sk() As String = tmpVal.Split("-"c)
                    Dim oSoftwareKey As New SoftwareKey
                    oSoftwareKey.IsUserSpecific = Me.IsUserStore
                    ' SetPath comes before saving so the key lands under the application data
                    ' path.
                    oSoftwareKey.SetPath(_AppDataPath)
                    oSoftwareKey.SaveSoftwareKey(My.Application.Info.ProductName, sk(0), sk(1), sk(2), sk(3))

                    Dim msg As String
                    ' When the product name equals this exact literal, the twelve-month renewal
                    ' sentence is left out of the message.
                    If My.Application.Info.ProductName = "eZ Import" Then
                        msg = String.Format("Your key was accepted.  Thank you for subscribing to {0}.", _ServiceName)
                    Else
                        msg = String.Format("Your key was accepted.  Thank you for subscribing to {0}." _
                                            & "   Your subscription will last for 12 months from the purchase date. Prior to the end of your subscription, you will receive a reminder to renew your subscription.", _ServiceName)
                    End If
                    MsgBox(msg, MsgBoxStyle.OkOnly, "Informational")
                    Logger.log.Info("Softwarekey entered and validated. ")


                    _ExitApp = False
                    Me.Hide()
                ' The page asked the application to quit. The flag stays True and the form is
                ' hidden.
                Case "Exit"
                    _ExitApp = True
                    Logger.log.Info("gsSoftware said exit the application")
                    Me.Hide()
                ' An unknown action is only logged. The flags keep their values and the form stays
                ' visible.
                Case Else
                    Logger.log.Error("Unknown response received from gsSoftware.aspx")

            End Select

        End If
    End Sub


    ''' <summary>
    ''' Any close of the form sets ExitApp back to True. Only a path that hides the form without
    ''' closing it leaves False for the caller.
    ''' </summary>
    Private Sub wbSoftwareKey_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        _ExitApp = True
    End Sub


    ''' <summary>
    ''' Logs when the form first appears.
    ''' </summary>
    Private Sub wbRegistration_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Logger.log.Debug("Showing registration page.")
    End Sub

End Class
