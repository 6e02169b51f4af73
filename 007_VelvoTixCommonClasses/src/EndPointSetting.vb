''' <summary>
''' Settings for one export endpoint: upload server, port and folder, download folder, PGP keys, SSH
''' key options and FTP credentials. PPUserApplicationSettings keeps a list of these, encrypting
''' FtpId and FtpPwd in Save and decrypting them in ReadUserSettings when SoftwareKey is set.
''' </summary>
Public Class EndPointSetting
    Public Property EndPointName As String
    Public ExportType As String

    'SFTP Files
    Public UploadCertificateSubject As String
    Public FtpUploadServer As String
    Public FtpUploadPort As String
    Public FtpUploadFolder As String

    Public IsInvoiceMgrBridge As Boolean
    'SFTP Files

    Public ImportToAccounting As Boolean
    Public FtpDownloadFolder As String

    Public PgpEncryptionType As String
    Public PgpPrivateKey As String
    Public PgpRecipientKey As String
    Public PgpSignerKey As String
    Public PgpUploadFolder As String

    Public UseSSHKey As Boolean
    Public SSHKeyName As String
    Public DoNotUsePasswordWithSSHKey As Boolean

    Public FtpId As String
    Public FtpPwd As String
End Class
