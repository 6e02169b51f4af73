Imports System.Xml.Serialization
Imports System.IO
Imports Newtonsoft.Json
Imports VelvoTix.CommonClasses.CommonFucntions

Public Class PPUserApplicationSettings
    ''' <summary>
    ''' Takes the folder two levels above the current user's application data path and stores the
    ''' settings XML there.
    ''' </summary>
    Private Shared userSettingsFile As String = Directory.GetParent(Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).ToString()).ToString() &
                "\\eZPositivePayUser.xml"
    Public SharedDataPath As String
    Public Upgraded As Boolean

    Public ExportType As String
    Public DefaultFileLocation As String
    Public UploadCertificateSubject As String
    Public FtpUploadServer As String
    Public FtpUploadPort As String
    Public FtpUploadFolder As String
    Public FtpId As String
    Public FtpPwd As String

    Public SetDebug As Boolean
    Public EmailServerUrl As String
    Public EmailPortNumber As String
    Public EmailServerUserId As String
    Public EmailSererUserPwd As String
    Public EmailAddresses As String

    Public AutomatedMonday As Boolean
    Public AutomatedTuesday As Boolean
    Public AutomatedWednesday As Boolean
    Public AutomatedThursday As Boolean
    Public AutomatedFriday As Boolean
    Public AutomatedSaturday As Boolean
    Public AutomatedSunday As Boolean
    Public AutomatedTime As Date

    ''' <summary>
    ''' Initialized inline so XmlSerializer can add saved endpoints to an existing list.
    ''' </summary>
    Public EndPoints As New List(Of EndPointSetting)

    ''' <summary>
    ''' Shared, so neither XmlSerializer nor the JSON copy in Save writes it; it must be set before
    ''' Save and ReadUserSettings, or credentials are written and read as plain text.
    ''' </summary>
    Public Shared SoftwareKey As String

    ''' <summary>
    ''' XmlSerializer needs a parameterless constructor to deserialize.
    ''' </summary>
    Public Sub New()
    End Sub

      ''' <summary>
      ''' Builds first-run defaults: one endpoint with ExportType "File", the shared data path and
      ''' the Documents folder.
      ''' </summary>
      Public Sub New(endpointname As String)
        Dim endpoint As New EndPointSetting With {
               .EndPointName = endpointname,
               .ExportType = "File"}

        SharedDataPath = Directory.GetParent(Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).ToString()).ToString()
        DefaultFileLocation = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        EndPoints.Add(endpoint)
    End Sub

    Public Sub Save()
        Dim Xml_Serial As XmlSerializer =
                New XmlSerializer(GetType(PPUserApplicationSettings))

        ' A JSON round trip makes a deep copy, so encrypting credentials on oCopy leaves this
        ' object's values readable.
        Dim JsonString = JsonConvert.SerializeObject(Me)
        Dim oCopy As PPUserApplicationSettings = JsonConvert.DeserializeObject(Of PPUserApplicationSettings)(JsonString)
        ' Encrypts only when both the value and SoftwareKey are non-blank; And evaluates both
        ' sides, and IsNullOrWhiteSpace accepts Nothing.
        If Not String.IsNullOrWhiteSpace(oCopy.FtpId) And Not String.IsNullOrWhiteSpace(SoftwareKey) Then
            oCopy.FtpId = CommonFunctions.EncryptAESStringToBytes(oCopy.FtpId, SoftwareKey)
        End If
        If Not String.IsNullOrWhiteSpace(oCopy.FtpPwd) And Not String.IsNullOrWhiteSpace(SoftwareKey) Then
            oCopy.FtpPwd = CommonFunctions.EncryptAESStringToBytes(oCopy.FtpPwd, SoftwareKey)
        End If

        ' The endpoint objects here belong to the copy, so changing them does not touch this
        ' instance's endpoints.
        For Each cEndPoint In oCopy.EndPoints
            If Not String.IsNullOrWhiteSpace(cEndPoint.FtpId) And Not String.IsNullOrWhiteSpace(SoftwareKey) Then
                cEndPoint.FtpId = CommonFunctions.EncryptAESStringToBytes(cEndPoint.FtpId, SoftwareKey)
            End If
            If Not String.IsNullOrWhiteSpace(cEndPoint.FtpPwd) And Not String.IsNullOrWhiteSpace(SoftwareKey) Then
                cEndPoint.FtpPwd = CommonFunctions.EncryptAESStringToBytes(cEndPoint.FtpPwd, SoftwareKey)
            End If
        Next

        ' The writer overwrites any existing file; a missing folder throws
        ' DirectoryNotFoundException before serialization starts.
        Dim Writer As StreamWriter = New StreamWriter(userSettingsFile)
        Try
            Xml_Serial.Serialize(Writer, oCopy)
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing in Finally releases the file even when serialization throws.
            Writer.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Loads settings from the XML file and decrypts credentials with SoftwareKey; the key must be
    ''' the same one used by Save.
    ''' </summary>
    Public Shared Function ReadUserSettings() As PPUserApplicationSettings
        Dim oPPUserSettings As PPUserApplicationSettings


        Dim Xml_Serial As New XmlSerializer(GetType(PPUserApplicationSettings))

        Try
            Using Strm As New FileStream(userSettingsFile, FileMode.Open)
                oPPUserSettings = CType(Xml_Serial.Deserialize(Strm), PPUserApplicationSettings)
            End Using
        Catch ex As FileNotFoundException
            ' Writes a default file at once, so the next read finds it.
            oPPUserSettings = New PPUserApplicationSettings("Default")
            oPPUserSettings.Save()
        End Try

        Try
            ' When SoftwareKey is blank, the stored values are returned as they are, still
            ' encrypted if an earlier Save had a key.
            If Not String.IsNullOrWhiteSpace(oPPUserSettings.FtpId) And Not oPPUserSettings.FtpId Is Nothing And Not String.IsNullOrWhiteSpace(SoftwareKey) Then
                oPPUserSettings.FtpId = CommonFunctions.DecryptAesStringFromBytes(oPPUserSettings.FtpId, SoftwareKey)
            End If
            If Not String.IsNullOrWhiteSpace(oPPUserSettings.FtpPwd) And Not oPPUserSettings.FtpPwd Is Nothing And Not String.IsNullOrWhiteSpace(SoftwareKey) Then
                oPPUserSettings.FtpPwd = CommonFunctions.DecryptAesStringFromBytes(oPPUserSettings.FtpPwd, SoftwareKey)
            End If

            For Each oEndPoint In oPPUserSettings.EndPoints
                If Not String.IsNullOrWhiteSpace(oEndPoint.FtpId) And Not String.IsNullOrWhiteSpace(SoftwareKey) Then
                    ' Replace strips NUL characters left in the decrypted text, which the
                    ' top-level FtpId and FtpPwd do not get.
                    oEndPoint.FtpId = CommonFunctions.DecryptAesStringFromBytes(oEndPoint.FtpId, SoftwareKey).Replace(vbNullChar, "")
                End If
                If Not String.IsNullOrWhiteSpace(oEndPoint.FtpPwd) And Not String.IsNullOrWhiteSpace(SoftwareKey) Then
                    oEndPoint.FtpPwd = CommonFunctions.DecryptAesStringFromBytes(oEndPoint.FtpPwd, SoftwareKey).Replace(vbNullChar, "")
                End If
            Next
        Catch ex As Exception
            Throw
        End Try


        Return oPPUserSettings

    End Function
End Class
