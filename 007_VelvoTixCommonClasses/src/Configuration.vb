' Loads and saves the settings for the branding and for each import or payment feature, from three
' kinds of source: named sections of the application configuration, XML files serialized with
' XmlSerializer, and typed DataTables stored as XML. Each settings class nested below pairs with a
' reader here that takes a directory, and its Write method saves to the same file name under that
' directory, so a save followed by a read round-trips. The readers that take a directory call
' SetPath after deserializing, so the returned object carries the directory it was loaded for.
' Only the branding and bill payment readers search fallback folders and return built-in defaults
' on failure; the other file readers pass every error to the caller.
Imports System.IO
Imports System.Xml.Serialization
Imports System.Configuration

Public Module Configuration
    ''' <summary>
    ''' Each file name starts with a backslash, so callers pass a directory without a trailing
    ''' separator and the reader simply concatenates, e.g. "C:\Data" + CAcctImpFileName gives
    ''' "C:\Data\eZAcctImp.Config".
    ''' </summary>
    Private Const CAcctImpFileName As String = "\eZAcctImp.Config"
    Private Const CPPImpFileName As String = "\eZPP.Config"
    Private Const CBrandingFileName As String = "\FIBranding.Config"
    Private Const CCCImpFileName As String = "\eZCCImp.Config"
    Private Const CRegFileName As String = "\eZReg.Config"
    Private Const CBillImpFileName As String = "\eZBillImp.Config"
    Private Const CPayImpFileName As String = "\eZPaymentImport.Config"
    Private Const CBillPaymentFileName As String = "\eZBillPayment.Config"
    Private Const CInvImpFileName As String = "\eZInvoiceImport.Config"

    ''' <summary>
    ''' File names for the two DataTable-backed settings stores, read and saved by
    ''' ReadQBSettings/SaveQBSettings and ReadImportSettings/SaveImportSettings.
    ''' </summary>
    Private Const c_CompanyFilesFileName As String = "\QBFileSettings.xml"
    Private Const c_ImportSettingsFileName As String = "\ImportSettings.xml"

    ''' <summary>
    ''' Returns the "FIBranding" section of the application configuration. Any exception, including
    ''' a section whose handler produces a different type so that DirectCast fails, is swallowed and
    ''' the result is Nothing.
    ''' </summary>
    Public Function ReadFIBrandingConfigFromFile() As FIBrandingConfig
        Try
            Dim configPath As String = Path.GetDirectoryName("FIBranding.config")
            Dim configuration1 As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(configPath)
            Dim fib As FIBrandingConfig = DirectCast(ConfigurationManager.GetSection("FIBranding"), FIBrandingConfig)
            Return fib
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads the "FIBrandingDB" section. Unlike the parameterless file variant there is no Try, so
    ''' a cast failure reaches the caller; a missing section yields Nothing.
    ''' </summary>
    Public Function ReadFIBrandingConfigFromDB() As FIBrandingConfig
        Dim fib As FIBrandingConfig = DirectCast(ConfigurationManager.GetSection("FIBrandingDB"), FIBrandingConfig)
        Return fib
    End Function

    ''' <summary>
    ''' Looks for the branding file in three places in turn: the given directory, the parent of the
    ''' current user's application data folder, and the folder of the executing assembly. If the
    ''' last candidate is also missing, opening it throws and the defaults below are returned, so
    ''' this method does not fail because of a missing or unreadable file.
    ''' </summary>
    Public Function ReadFIBrandingConfigFromFile(ByVal iPath As String) As FIBrandingConfig
        Dim s As New XmlSerializer(GetType(FIBrandingConfig))
        Dim Filename As String = iPath + CBrandingFileName
        ' Only existence is checked here; a file that exists but holds invalid XML is still
        ' chosen, and its deserialization error falls into the Catch below rather than moving on
        ' to the next location.
        If Not File.Exists(Filename) Then
            Filename = Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).ToString() + "\" + CBrandingFileName
            If Not File.Exists(Filename) Then
                Filename = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) + "\" + CBrandingFileName
            End If
        End If

        Dim f As FileStream
        Try
            f = New FileStream(Filename, FileMode.Open)
            Dim fibconfig As FIBrandingConfig = DirectCast(s.Deserialize(f), FIBrandingConfig)
            f.Close()
            Return fibconfig
        Catch ex As Exception
            ' Built-in branding used whenever the file cannot be opened or deserialized. Fields
            ' not set here, such as FIName, FIURLLabel and AppCore_Url_Base, stay Nothing.
            Dim fibconfig As New FIBrandingConfig()
            fibconfig.FSPID = 14
            fibconfig.FormLblBGColor = -16750930
            fibconfig.FormLblFontColor = -1
            fibconfig.SectionLblBGColor = -10066330
            fibconfig.SectionLblFontColor = -16750930
            fibconfig.IsUserDataStore = True
            fibconfig.FIURL = "www.contoso.example"
            fibconfig.MenuName = "Contoso Software"
            fibconfig.FI_CS_URL = "https://www.contoso-help.example/WebSite/applications/"
            fibconfig.FIPrivacyURL = "http:\\www.contoso.example\privacy.aspx"
            fibconfig.App_Url_Base = "https://www.contoso-help.example/contosoapp/"
            Return fibconfig
        End Try
    End Function

    ''' <summary>
    ''' Returns the "AcctImpConfig" section of the application configuration, or Nothing if the
    ''' section is absent.
    ''' </summary>
    Public Function ReadAcctImportConfigFromFile() As AcctImportConfig
        Dim acctImportConfig As AcctImportConfig = DirectCast(ConfigurationManager.GetSection("AcctImpConfig"), AcctImportConfig)
        Return acctImportConfig
    End Function

    ''' <summary>
    ''' Deserializes the account import settings from iPath + CAcctImpFileName. There is no
    ''' fallback: a missing file makes FileMode.Open throw FileNotFoundException, and that or a
    ''' deserialization error goes to the caller.
    ''' </summary>
    Public Function ReadAcctImportConfigFromFile(ByVal iPath As String) As AcctImportConfig
        Dim s As New XmlSerializer(GetType(AcctImportConfig))
        Dim f As New FileStream(iPath + CAcctImpFileName, FileMode.Open)
        Dim acctconfig As AcctImportConfig = DirectCast(s.Deserialize(f), AcctImportConfig)
        ' Path is private and so is not part of the XML; it is set only here, after
        ' deserialization, to record the directory the settings came from.
        acctconfig.SetPath(iPath)
        f.Close()
        Return acctconfig
    End Function
    ''' <summary>
    ''' Reads the "AcctImpDBConfig" section; a missing section yields Nothing, a section of another
    ''' type makes DirectCast throw.
    ''' </summary>
    Public Function ReadAcctImportConfigFromDB() As AcctImportConfig
        Dim acctImportConfig As AcctImportConfig = DirectCast(ConfigurationManager.GetSection("AcctImpDBConfig"), AcctImportConfig)
        Return acctImportConfig
    End Function

    ''' <summary>
    ''' Returns the "CCImpConfig" section, or Nothing if it is absent.
    ''' </summary>
    Public Function ReadCCImportConfigFromFile() As CCImportConfig
        Dim cCImportConfig As CCImportConfig = DirectCast(ConfigurationManager.GetSection("CCImpConfig"), CCImportConfig)
        Return cCImportConfig
    End Function

    ''' <summary>
    ''' Same pattern as the account import reader: opens iPath + CCCImpFileName, deserializes,
    ''' records iPath, and lets a missing file or bad XML raise to the caller.
    ''' </summary>
    Public Function ReadCCImportConfigFromFile(ByVal iPath As String) As CCImportConfig
        Dim s As New XmlSerializer(GetType(CCImportConfig))
        Dim f As New FileStream(iPath + CCCImpFileName, FileMode.Open)
        Dim ccconfig As CCImportConfig = DirectCast(s.Deserialize(f), CCImportConfig)
        ccconfig.SetPath(iPath)
        f.Close()
        Return ccconfig
    End Function
    ''' <summary>
    ''' Reads the "CCImpDBConfig" section.
    ''' </summary>
    Public Function ReadCCImportConfigFromDB() As CCImportConfig
        Dim cCImportConfig As CCImportConfig = DirectCast(ConfigurationManager.GetSection("CCImpDBConfig"), CCImportConfig)
        Return cCImportConfig
    End Function

    ''' <summary>
    ''' Returns the "InvoiceImportConfig" section, or Nothing if it is absent.
    ''' </summary>
    Public Function ReadInvoiceImportConfigFromFile() As InvoiceImportConfig
        Dim invImportConfig As InvoiceImportConfig = DirectCast(ConfigurationManager.GetSection("InvoiceImportConfig"), InvoiceImportConfig)
        Return invImportConfig
    End Function

    ''' <summary>
    ''' Reads iPath + CInvImpFileName with no fallback location and no defaults; errors propagate.
    ''' </summary>
    Public Function ReadInvoiceImportConfigFromFile(ByVal iPath As String) As InvoiceImportConfig
        Dim s As New XmlSerializer(GetType(InvoiceImportConfig))
        Dim f As New FileStream(iPath + CInvImpFileName, FileMode.Open)
        Dim invconfig As InvoiceImportConfig = DirectCast(s.Deserialize(f), InvoiceImportConfig)
        invconfig.SetPath(iPath)
        f.Close()
        Return invconfig
    End Function

    ''' <summary>
    ''' Returns the "PayImportConfig" section. Note it is a different section name from the one
    ''' ReadRDCImportConfigFromDB reads, though both produce PaymentImportConfig.
    ''' </summary>
    Public Function ReadPaymentImportConfigFromFile() As PaymentImportConfig
        Dim payImportConfig As PaymentImportConfig = DirectCast(ConfigurationManager.GetSection("PayImportConfig"), PaymentImportConfig)
        Return payImportConfig
    End Function

    ''' <summary>
    ''' Reads iPath + CPayImpFileName, the same file PaymentImportConfig.Write produces for that
    ''' directory.
    ''' </summary>
    Public Function ReadPayImportConfigFromFile(ByVal iPath As String) As PaymentImportConfig
        Dim s As New XmlSerializer(GetType(PaymentImportConfig))
        Dim f As New FileStream(iPath + CPayImpFileName, FileMode.Open)
        Dim ccconfig As PaymentImportConfig = DirectCast(s.Deserialize(f), PaymentImportConfig)
        ccconfig.SetPath(iPath)
        f.Close()
        Return ccconfig
    End Function
    ''' <summary>
    ''' Reads the "PaymentImportConfig" section into a PaymentImportConfig.
    ''' </summary>
    Public Function ReadRDCImportConfigFromDB() As PaymentImportConfig
        Dim PayImportConfig As PaymentImportConfig = DirectCast(ConfigurationManager.GetSection("PaymentImportConfig"), PaymentImportConfig)
        Return PayImportConfig
    End Function

    ''' <summary>
    ''' Returns the "BillImportConfig" section, or Nothing if it is absent.
    ''' </summary>
    Public Function ReadBillImportConfigFromFile() As BillImportConfig
        Dim billImportConfig As BillImportConfig = DirectCast(ConfigurationManager.GetSection("BillImportConfig"), BillImportConfig)
        Return billImportConfig
    End Function

    ''' <summary>
    ''' Reads iPath + CBillImpFileName; a missing file or bad XML raises to the caller.
    ''' </summary>
    Public Function ReadBillImportConfigFromFile(ByVal iPath As String) As BillImportConfig
        Dim s As New XmlSerializer(GetType(BillImportConfig))
        Dim f As New FileStream(iPath + CBillImpFileName, FileMode.Open)
        Dim billconfig As BillImportConfig = DirectCast(s.Deserialize(f), BillImportConfig)
        billconfig.SetPath(iPath)
        f.Close()
        Return billconfig
    End Function
    ''' <summary>
    ''' Reads the "BillImpDBConfig" section.
    ''' </summary>
    Public Function ReadBillImportConfigFromDB() As BillImportConfig
        Dim billImportConfig As BillImportConfig = DirectCast(ConfigurationManager.GetSection("BillImpDBConfig"), BillImportConfig)
        Return billImportConfig
    End Function

    ''' <summary>
    ''' Loads the import settings table from its XML file under iPath. A missing file is not an
    ''' error: an empty table is written in its place and returned, so the next read finds a file.
    ''' Any other failure is logged and rethrown.
    ''' </summary>
    Public Function ReadImportSettings(ByVal iPath As String) As CommonTables.ImportSettingsDataTable
        Logger.log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Dim Filename As String = iPath + "\" + c_ImportSettingsFileName
        Dim tb_ImportSettings As New CommonTables.ImportSettingsDataTable
        Try
            ' ReadXml on a typed DataTable relies on the table's own schema to match the file's
            ' rows to its columns.
            tb_ImportSettings.ReadXml(Filename)
        Catch e As FileNotFoundException
            ' The empty table is saved at once so later reads and saves work on an existing file;
            ' the returned table has no rows.
            tb_ImportSettings = New CommonTables.ImportSettingsDataTable
            tb_ImportSettings.WriteXml(Filename)
            Logger.log.Info("Creating new ImportSettings File" & Filename, e)
        Catch ex As Exception
            ' Errors other than a missing file, such as malformed XML or denied access, are logged
            ' and then raised to the caller.
            Logger.log.Error("Error reading import setttings file", ex)
            tb_ImportSettings = Nothing
            Throw ex
        End Try
        Logger.log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Return tb_ImportSettings
    End Function

    ''' <summary>
    ''' Saves the caller's import settings table to the same file ReadImportSettings reads. Errors
    ''' are logged and rethrown.
    ''' </summary>
    Public Sub SaveImportSettings(ByVal ipath As String, ByVal tb_importsettings As CommonTables.ImportSettingsDataTable)
        Logger.log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Dim filename As String = ipath + "\" + c_ImportSettingsFileName
        Try
            ' AcceptChanges runs before writing, so the caller's table is left with every row
            ' marked unchanged and rows marked deleted removed, matching what was just saved.
            tb_importsettings.AcceptChanges()
            tb_importsettings.WriteXml(filename)
        Catch ex As Exception
            Logger.log.Error("Error reading import setttings file", ex)
            tb_importsettings = Nothing
            Throw ex
        End Try
        Logger.log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Loads the company files table from iPath; works like ReadImportSettings, creating and
    ''' returning an empty table when the file does not exist.
    ''' </summary>
    Public Function ReadQBSettings(ByVal iPath As String) As CommonTables.CompanyFilesDataTable
        Logger.log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Dim Filename As String = iPath + "\" + c_CompanyFilesFileName
        Dim tb_Qbsettings As New CommonTables.CompanyFilesDataTable
        Try
            tb_Qbsettings.ReadXml(Filename)
        Catch e As FileNotFoundException
            ' A missing file is replaced by an empty table written to disk; no log entry is made
            ' for this case.
            tb_Qbsettings = New CommonTables.CompanyFilesDataTable
            tb_Qbsettings.WriteXml(Filename)
        Catch ex As Exception
            ' Other errors are logged and rethrown with Throw, which raises the original exception
            ' unchanged.
            Logger.log.Error("Error reading quickBooks setttings file", ex)
            tb_Qbsettings = Nothing
            Throw
        End Try
        Logger.log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Return tb_Qbsettings
    End Function

    ''' <summary>
    ''' Saves the company files table to the same file ReadQBSettings reads, committing the table's
    ''' row changes first.
    ''' </summary>
    Public Sub SaveQBSettings(ByVal ipath As String, ByVal tb_qbFileSettings As CommonTables.CompanyFilesDataTable)
        Logger.log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Dim filename As String = ipath + "\" + c_CompanyFilesFileName
        Try
            tb_qbFileSettings.AcceptChanges()
            tb_qbFileSettings.WriteXml(filename)
        Catch ex As Exception
            Logger.log.Error("Error reading import setttings file", ex)
            tb_qbFileSettings = Nothing
            Throw ex
        End Try
        Logger.log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Returns the "PPImpConfig" section, or Nothing if it is absent.
    ''' </summary>
    Public Function ReadPPImportConfigFromFile() As PositivePayImportConfig
        Dim PPImportConfig As PositivePayImportConfig = DirectCast(ConfigurationManager.GetSection("PPImpConfig"), PositivePayImportConfig)
        Return PPImportConfig
    End Function

    ''' <summary>
    ''' Reads iPath + CPPImpFileName with no fallback; errors go to the caller.
    ''' </summary>
    Public Function ReadPPImportConfigFromFile(ByVal iPath As String) As PositivePayImportConfig
        Dim s As New XmlSerializer(GetType(PositivePayImportConfig))
        Dim f As New FileStream(iPath + CPPImpFileName, FileMode.Open)
        Dim ppconfig As PositivePayImportConfig = DirectCast(s.Deserialize(f), PositivePayImportConfig)
        ppconfig.SetPath(iPath)
        f.Close()
        Return ppconfig
    End Function
    ''' <summary>
    ''' Reads the "PPImpDBConfig" section.
    ''' </summary>
    Public Function ReadPPImportConfigFromDB() As PositivePayImportConfig
        Dim PPImportConfig As PositivePayImportConfig = DirectCast(ConfigurationManager.GetSection("PPImpDBConfig"), PositivePayImportConfig)
        Return PPImportConfig
    End Function

    ''' <summary>
    ''' Uses the same three-folder search as the branding reader: the given directory, the parent of
    ''' the user's application data folder, then the assembly folder. Any failure to open or
    ''' deserialize yields a small default object instead of an exception.
    ''' </summary>
    Public Function ReadBillPaymentConfigFromFile(ByVal iPath As String) As BillPaymentConfig
        Dim s As New XmlSerializer(GetType(BillPaymentConfig))
        Dim Filename As String = iPath + CBillPaymentFileName
        ' As with branding, a file that exists but cannot be deserialized is not skipped in favour
        ' of the next folder; it leads to the defaults.
        If Not File.Exists(Filename) Then
            Filename = Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).ToString() + "\" + CBillPaymentFileName
            If Not File.Exists(Filename) Then
                Filename = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) + "\" + CBillPaymentFileName
            End If
        End If

        Dim f As FileStream
        Try
            f = New FileStream(Filename, FileMode.Open)
            Dim billPaymentconfig As BillPaymentConfig = DirectCast(s.Deserialize(f), BillPaymentConfig)
            ' SetPath records iPath even when the file was found in one of the fallback folders,
            ' so Path is the requested directory, not necessarily where the file was read.
            billPaymentconfig.SetPath(iPath)
            f.Close()
            Return billPaymentconfig
        Catch ex As Exception
            ' Defaults used when no file could be loaded: only FSPID, ServiceName and
            ' PurchaseButton are set, and SetPath is not called, so Path stays Nothing.
            Dim billPaymentconfig As New BillPaymentConfig()
            billPaymentconfig.FSPID = 14
            billPaymentconfig.ServiceName = "eZ Bill Payment"
            billPaymentconfig.PurchaseButton = True
            Return billPaymentconfig
        End Try
    End Function
    ''' <summary>
    ''' Reads the "BillPaymentDBConfig" section.
    ''' </summary>
    Public Function ReadBillPaymentConfigFromDB() As BillPaymentConfig
        Dim billPaymentconfig As BillPaymentConfig = DirectCast(ConfigurationManager.GetSection("BillPaymentDBConfig"), BillPaymentConfig)
        Return billPaymentconfig
    End Function

#Region "Branding"
    ''' <summary>
    ''' Branding values; the public fields are what XmlSerializer reads and writes as elements, and
    ''' the same type is also cast from configuration sections.
    ''' </summary>
    Public Class FIBrandingConfig
        Public FSPID As Integer
        Public FIName As String
        Public FormLblBGColor As Integer
        Public FormLblFontColor As Integer
        Public SectionLblBGColor As Integer
        Public SectionLblFontColor As Integer
        Public FIURL As String
        Public FI_CS_URL As String
        Public MenuName As String
        Public FIPrivacyURL As String
        Public FIURLLabel As String
        ''' <summary>
        ''' A field left Nothing is omitted from the XML when Write serializes it, and stays Nothing
        ''' when read from a file that lacks the element.
        ''' </summary>
        Public App_Url_Base As String = Nothing
        Public AppCore_Url_Base As String = Nothing
        Public IsUserDataStore As Boolean

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to create the object while
        ''' deserializing.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Serializes this object to iPath + CBrandingFileName, creating or overwriting the file;
        ''' the first location ReadFIBrandingConfigFromFile(iPath) checks is this same file.
        ''' </summary>
        Public Sub Write(ByVal iPath As String)
            Dim s As New XmlSerializer(GetType(FIBrandingConfig))
            ' The writer is closed on both the success and the error path before the exception is
            ' rethrown.
            Dim f As New StreamWriter(iPath + CBrandingFileName)
            Try
                s.Serialize(f, Me)
                f.Close()
            Catch ex As Exception
                f.Close()
                Throw ex
            End Try
        End Sub
    End Class
#End Region

#Region "Account Import"
    ''' <summary>
    ''' Account import settings. Public fields are serialized; the read-only ShowGettingStarted and
    ''' the private Path are not part of the XML.
    ''' </summary>
    Public Class AcctImportConfig
        Public FSPID As Integer
        Public ServiceName As String
        Public ProductType As String
        Public DataSource As String
        Public MenuName As String
        Public ContactEmail As String
        Public ContactPhoneNbr As String
        Public ContactText As String
        Public ProductCode As String
        Public CountryCode As String
        Public PurchaseURL As String
        Public PurchaseButton As Boolean
        Public RegistrationType As String
        ''' <summary>
        ''' Initialized to empty strings so a file that omits these elements still leaves
        ''' non-Nothing values after deserialization.
        ''' </summary>
        Public FileMappings As String = ""
        Public GettingStarted As String = ""
        ''' <summary>
        ''' True for any value except the exact, case-sensitive text "False"; the default "" gives
        ''' True, and "false" also gives True.
        ''' </summary>
        Public ReadOnly Property ShowGettingStarted() As Boolean
            Get
                Return Not GettingStarted.Equals("False")
            End Get
        End Property
        Public ErrorMsgText As String
        ''' <summary>
        ''' Runtime-only directory set by SetPath after a file read; XmlSerializer ignores private
        ''' fields, so it is never written by Write.
        ''' </summary>
        Private Path As String

        ''' <summary>
        ''' Called by ReadAcctImportConfigFromFile(iPath) right after deserializing; section-based
        ''' readers do not call it, leaving Path Nothing.
        ''' </summary>
        Public Sub SetPath(ByVal iPath As String)
            Path = iPath
        End Sub

        ''' <summary>
        ''' Writes to iPath + CAcctImpFileName, the file ReadAcctImportConfigFromFile(iPath) opens,
        ''' overwriting any existing copy.
        ''' </summary>
        Public Sub Write(ByVal iPath As String)
            Dim s As New XmlSerializer(GetType(AcctImportConfig))
            Dim f As New StreamWriter(iPath + CAcctImpFileName)
            Try
                s.Serialize(f, Me)
                f.Close()
            Catch ex As Exception
                f.Close()
                Throw ex
            End Try
        End Sub
    End Class
#End Region

#Region "Credit Card Import"
    ''' <summary>
    ''' Credit card import settings with the same layout and save/load pattern as AcctImportConfig,
    ''' minus the file mappings and getting-started fields.
    ''' </summary>
    Public Class CCImportConfig
        Public FSPID As Integer
        Public ServiceName As String
        Public DataSource As String
        Public ProductType As String
        Public MenuName As String
        Public ContactEmail As String
        Public ContactPhoneNbr As String
        Public ContactText As String
        Public ProductCode As String
        Public CountryCode As String
        Public PurchaseURL As String
        Public PurchaseButton As Boolean
        Public RegistrationType As String
        Public ErrorMsgText As String
        ''' <summary>
        ''' Set only by SetPath after a file read; not serialized.
        ''' </summary>
        Private Path As String

        Public Sub SetPath(ByVal iPath As String)
            Path = iPath
        End Sub

        Public Sub Write(ByVal iPath As String)
            Dim s As New XmlSerializer(GetType(CCImportConfig))
            Dim f As New StreamWriter(iPath + CCCImpFileName)
            Try
                s.Serialize(f, Me)
                f.Close()
            Catch ex As Exception
                f.Close()
                Throw ex
            End Try
        End Sub
    End Class
#End Region

#Region "Invoice Import"
    ''' <summary>
    ''' Invoice import settings, read from and written to iPath + CInvImpFileName.
    ''' </summary>
    Public Class InvoiceImportConfig
        Public FSPID As Integer
        Public ServiceName As String
        Public DataSource As String
        Public MenuName As String
        Public ContactEmail As String
        Public ContactPhoneNbr As String
        Public ContactText As String
        Public ProductCode As String
        Public CountryCode As String
        Public PurchaseURL As String
        Public PurchaseButton As Boolean
        Public RegistrationType As String
        Public ErrorMsgText As String
        Private Path As String

        Public Sub SetPath(ByVal iPath As String)
            Path = iPath
        End Sub

        Public Sub Write(ByVal iPath As String)
            Dim s As New XmlSerializer(GetType(InvoiceImportConfig))
            Dim f As New StreamWriter(iPath + CInvImpFileName)
            Try
                s.Serialize(f, Me)
                f.Close()
            Catch ex As Exception
                f.Close()
                Throw ex
            End Try
        End Sub
    End Class
#End Region

#Region "Payment Import"
    ''' <summary>
    ''' Payment import settings; the same as the other import classes plus the HasExport and
    ''' HasImport flags, which are serialized like the other public fields.
    ''' </summary>
    Public Class PaymentImportConfig
        Public FSPID As Integer
        Public ServiceName As String
        Public DataSource As String
        Public MenuName As String
        Public ContactEmail As String
        Public ContactPhoneNbr As String
        Public ContactText As String
        Public ProductCode As String
        Public CountryCode As String
        Public PurchaseURL As String
        Public HasExport As Boolean
        Public HasImport As Boolean
        Public PurchaseButton As Boolean
        Public RegistrationType As String
        Public ErrorMsgText As String
        Private Path As String

        Public Sub SetPath(ByVal iPath As String)
            Path = iPath
        End Sub

        Public Sub Write(ByVal iPath As String)
            Dim s As New XmlSerializer(GetType(PaymentImportConfig))
            Dim f As New StreamWriter(iPath + CPayImpFileName)
            Try
                s.Serialize(f, Me)
                f.Close()
            Catch ex As Exception
                f.Close()
                Throw ex
            End Try
        End Sub
    End Class
#End Region

#Region "Bill Import"
    ''' <summary>
    ''' Bill import settings, read from and written to iPath + CBillImpFileName.
    ''' </summary>
    Public Class BillImportConfig
        Public FSPID As Integer
        Public ServiceName As String
        Public DataSource As String
        Public MenuName As String
        Public ContactEmail As String
        Public ContactPhoneNbr As String
        Public ContactText As String
        Public ProductCode As String
        Public CountryCode As String
        Public PurchaseURL As String
        Public PurchaseButton As Boolean
        Public RegistrationType As String
        Public ErrorMsgText As String
        Private Path As String

        Public Sub SetPath(ByVal iPath As String)
            Path = iPath
        End Sub

        Public Sub Write(ByVal iPath As String)
            Dim s As New XmlSerializer(GetType(BillImportConfig))
            Dim f As New StreamWriter(iPath + CBillImpFileName)
            Try
                s.Serialize(f, Me)
                f.Close()
            Catch ex As Exception
                f.Close()
                Throw ex
            End Try
        End Sub
    End Class
#End Region

#Region "Positive Pay Import"
    ''' <summary>
    ''' Positive pay import settings, read from and written to iPath + CPPImpFileName.
    ''' </summary>
    Public Class PositivePayImportConfig
        Public FSPID As Integer
        Public ServiceName As String
        Public DataSource As String
        Public MenuName As String
        Public ContactEmail As String
        Public ContactPhoneNbr As String
        Public ContactText As String
        Public ProductCode As String
        Public CountryCode As String
        Public PurchaseURL As String
        Public PurchaseButton As Boolean
        Public RegistrationType As String
        Public ErrorMsgText As String
        Private Path As String

        Public Sub SetPath(ByVal iPath As String)
            Path = iPath
        End Sub

        Public Sub Write(ByVal iPath As String)
            Dim s As New XmlSerializer(GetType(PositivePayImportConfig))
            Dim f As New StreamWriter(iPath + CPPImpFileName)
            Try
                s.Serialize(f, Me)
                f.Close()
            Catch ex As Exception
                f.Close()
                Throw ex
            End Try
        End Sub
    End Class
#End Region

#Region "Bill Payment"
    ''' <summary>
    ''' Bill payment settings; its reader falls back to other folders and to defaults instead of
    ''' raising errors.
    ''' </summary>
    Public Class BillPaymentConfig
        Public FSPID As Integer
        Public ServiceName As String
        Public DataSource As String
        ''' <summary>
        ''' DataDestination exists only on this class among the import and payment settings.
        ''' </summary>
        Public DataDestination As String
        Public MenuName As String
        Public ContactEmail As String
        Public ContactPhoneNbr As String
        Public ContactText As String
        Public ProductCode As String
        Public CountryCode As String
        Public PurchaseURL As String
        Public PurchaseButton As Boolean
        Public RegistrationType As String
        Public ErrorMsgText As String
        Private Path As String

        Public Sub SetPath(ByVal iPath As String)
            Path = iPath
        End Sub

        ''' <summary>
        ''' Writes to iPath + CBillPaymentFileName, the first location
        ''' ReadBillPaymentConfigFromFile(iPath) searches.
        ''' </summary>
        Public Sub Write(ByVal iPath As String)
            Dim s As New XmlSerializer(GetType(BillPaymentConfig))
            Dim f As New StreamWriter(iPath + CBillPaymentFileName)
            Try
                s.Serialize(f, Me)
                f.Close()
            Catch ex As Exception
                f.Close()
                Throw ex
            End Try
        End Sub
    End Class
#End Region

End Module
