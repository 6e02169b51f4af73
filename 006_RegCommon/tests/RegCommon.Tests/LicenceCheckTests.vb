''' <summary>
''' The licence check that Program.Main runs at start: software key file, registration file and
''' subscription check. Each test works in a data folder of its own.
''' </summary>
Public Class LicenceCheckTests
    Implements IDisposable

    Private Const App As String = "eZ Import"
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "RegCommonTests-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub NewInstallGetsProtectedGraceKeyThatIsNotValid()
        Dim first As New SoftwareKey(App, dir, True)

        Dim keyFile As String = Path.Combine(dir, "eZImportKey.config")
        Assert.True(File.Exists(keyFile))
        Assert.DoesNotContain(first.SoftwareKey, File.ReadAllText(keyFile))

        Dim again As New SoftwareKey(App, dir, True)
        Assert.Equal(first.SoftwareKey, again.SoftwareKey)
        Assert.True(again.KeyDate > Date.Now.AddDays(13))
        Assert.False(again.IsValidSoftwareKey(App))
    End Sub

    <Fact>
    Public Sub RegistrationFileMakesTheInstallRegistered()
        Dim site As String = "", regFile As String = ""
        Assert.False(RegConfiguration.HasRegistered(App, dir, site, regFile))

        ' As webRegistration writes it once the partner site reports the registration.
        Dim addr As New VelvoTix.CommonClasses.Address()
        addr.SetFullAddress("", "", "", "", "", "")
        Dim reg As New RegConfiguration.RegistrationConfig
        reg.FIName = ""
        reg.BusinessID = 4321
        reg.Addr = addr
        reg.CountryCode = "US"
        reg.FSPID = 14
        reg.ProductName = App
        reg.RegStatus = Global.RegCommon.RegCommon.ClientStatus.Registered
        reg.SetPath(dir)
        reg.Write()

        Assert.True(RegConfiguration.HasRegistered(App, dir, site, regFile))
        Assert.Equal(4321, RegConfiguration.ReadRegistrationConfigFromFile(App, dir).BusinessID)
    End Sub

    <Fact>
    Public Sub SubscriptionCheckWithNoServiceEndsWhenTheOfflineKeyDateHasPassed()
        File.WriteAllText(Path.Combine(dir, "eZImportKey.config"), SoftwareKey.DPAPI.Encrypt("ABCD-EFGH-IJKL-MNOP" & CStr(Date.Now.AddDays(-1))))
        Dim key As New SoftwareKey(App, dir)

        ' The service URL answers nothing, so the check falls back to the verification page,
        ' which shows no page under Mono: close it as a user would.
        Using closer As New Threading.Timer(AddressOf CloseOpenForms, Nothing, 1000, 1000)
            Assert.Equal(wsEVRETIX.SubscriptionStatus.GraceExpired, key.VerifySubscription(14, App, 4321))
        End Using
    End Sub

    Private Shared Sub CloseOpenForms(state As Object)
        Try
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
            Next
        Catch ex As InvalidOperationException
            ' The list changed while it was read: the next tick tries again.
        End Try
    End Sub
End Class
