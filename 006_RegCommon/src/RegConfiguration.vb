''' <summary>
''' The registration file of an installation: "[product name without spaces]Reg.config" in the data
''' folder, beside the software key file. webRegistration writes it once the partner site reports
''' the business as registered; Program.Main reads it back for the BusinessID and FSPID that the
''' activation page and the subscription check send. Like the other config files it is the
''' XmlSerializer form of its class, and iPath is a folder without a trailing separator.
''' </summary>
Public Module RegConfiguration
    Private Const CRegFileSuffix As String = "Reg.config"

    Private Function RegFileName(ByVal iAppID As String, ByVal iPath As String) As String
        Return iPath + "\" + iAppID.Replace(" ", "") + CRegFileSuffix
    End Function

    ''' <summary>
    ''' True when the registration file of iAppID is in iPath and holds a registered business.
    ''' oRegFile gets the file's name, oSite the name of the financial institution registered through.
    ''' </summary>
    Public Function HasRegistered(ByVal iAppID As String, ByVal iPath As String, ByRef oSite As String, ByRef oRegFile As String) As Boolean
        oRegFile = RegFileName(iAppID, iPath)
        If Not System.IO.File.Exists(oRegFile) Then Return False
        Try
            Dim regconfig As RegistrationConfig = ReadRegistrationConfigFromFile(iAppID, iPath)
            oSite = regconfig.FIName
            Return regconfig.RegStatus = RegCommon.ClientStatus.Registered OrElse regconfig.RegStatus = RegCommon.ClientStatus.Completed
        Catch ex As InvalidOperationException
            ' Not a registration file the serializer can read: the installation registers again.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A missing file raises FileNotFoundException to the caller, as the other config readers do.
    ''' </summary>
    Public Function ReadRegistrationConfigFromFile(ByVal iAppID As String, ByVal iPath As String) As RegistrationConfig
        Dim s As New System.Xml.Serialization.XmlSerializer(GetType(RegistrationConfig))
        Dim f As New System.IO.FileStream(RegFileName(iAppID, iPath), System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Try
            Dim regconfig As RegistrationConfig = DirectCast(s.Deserialize(f), RegistrationConfig)
            regconfig.SetPath(iPath)
            Return regconfig
        Finally
            f.Close()
        End Try
    End Function

    Public Class RegistrationConfig
        Public FSPID As Integer
        Public BusinessID As Integer
        Public FIName As String
        Public ProductName As String
        Public CountryCode As String
        Public RegStatus As RegCommon.ClientStatus
        Public BusRegInfo As Global.VelvoTix.CommonClasses.CommonStructs.BusinessRegInfo
        Public Addr As Global.VelvoTix.CommonClasses.Address
        Private Path As String

        Public Sub SetPath(ByVal iPath As String)
            Path = iPath
        End Sub

        ''' <summary>
        ''' Writes the file of ProductName into the folder given to SetPath, replacing any earlier one.
        ''' </summary>
        Public Sub Write()
            Dim s As New System.Xml.Serialization.XmlSerializer(GetType(RegistrationConfig))
            Dim f As New System.IO.StreamWriter(RegFileName(ProductName, Path))
            Try
                s.Serialize(f, Me)
            Finally
                f.Close()
            End Try
        End Sub
    End Class
End Module
