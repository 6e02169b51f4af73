Option Explicit On
Option Strict On

Public Class webVerifySubscription
    ''' <summary>
    ''' ShowDialog resets this to Invalid, and the DocumentCompleted handler sets it before hiding
    ''' the form, so it carries the page's answer back to the caller.
    ''' </summary>
    Private mystatus As wsEVRETIX.SubscriptionStatus

    Public Sub New()

        ' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
        InitializeConfig()
    End Sub

    Public Sub InitializeConfig()
    End Sub

    Public Function ShowDialog(ByVal product As String, ByVal softwarekey As String, ByVal fspid As Integer) As wsEVRETIX.SubscriptionStatus
        mystatus = wsEVRETIX.SubscriptionStatus.Invalid
        Dim myurl As String
        Try
            Dim mywsreg As New wsEVRETIX.WS_Registration()
            ' The page address is the service proxy's Url with .asmx swapped for .aspx; the query
            ' values are appended as given, without URL encoding.
            myurl = mywsreg.Url.Replace(".asmx", ".aspx")
            myurl &= "?Action=VerifySubscription&Product=" & product & "&Softwarekey=" & softwarekey & "&FSPID=" & fspid.ToString
            wbAcctSel.Navigate(myurl)
            ' This call blocks until the completion handler hides the form, so mystatus already
            ' holds the handler's result when it is returned.
            MyBase.ShowDialog()
            Return mystatus
        Catch ev As Exception
            ' Any exception, such as one from creating the proxy or starting navigation, gives
            ' Invalid.
            Return wsEVRETIX.SubscriptionStatus.Invalid
        End Try
    End Function
    Private Sub wbReg_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbAcctSel.DocumentCompleted

        Try
            Dim doc As HtmlDocument = ctype(sender,WebBrowser).Document
            ' The page reports its outcome in two hidden elements, hdnStatus and hdnAction. If
            ' either is missing, a NullReferenceException is thrown and caught below, which gives
            ' Invalid.
            If doc.GetElementById("hdnStatus").GetAttribute("Value") = "Success" Then
                Select Case doc.GetElementById("hdnAction").GetAttribute("Value")
                    Case "Active"
                        mystatus = wsEVRETIX.SubscriptionStatus.Active
                    Case "ActiveWarn"
                        mystatus = wsEVRETIX.SubscriptionStatus.ActiveWarn
                    Case "Expired"
                        mystatus = wsEVRETIX.SubscriptionStatus.Expired
                    Case Else
                        mystatus = wsEVRETIX.SubscriptionStatus.Invalid
                End Select
            Else
                mystatus= wsEVRETIX.SubscriptionStatus.Invalid
            End If

        Catch ev As Exception
            mystatus= wsEVRETIX.SubscriptionStatus.Invalid
        Finally
            ' Hide runs in Finally so that every completed page load ends the modal dialog,
            ' whatever the outcome.
            me.Hide
        End Try

    End Sub
End Class
