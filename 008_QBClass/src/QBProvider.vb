#Region " Imports "

Imports System.Xml.Serialization
Imports VelvoTix.CommonClasses
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports QBFC13Lib
Imports System.Data.SqlClient
Imports AcctingBaseClass.AcctSoftCommon
Imports System.Reflection.Assembly

#End Region

Partial Public Class QBProvider
    Inherits AcctingBaseClass.AcctSoftBaseClass


#Region " Instance Variables "

    Private QBSessionMgr As QBFC13Lib.QBSessionManager
    Private QBVersion As String
    Private QBAttendedMode As Common.AttendedMode
    Private QBCountryCode As String
    Private QBVersionYear As String
    Public QBIsSimpleStart As Boolean
    Private _QBXMLVersion As String
    Public Property QBXMLVersion As String
        Get
            'this is to address, when run via the command prompt, QBXMLVersion was Nothing
            If _QBXMLVersion Is Nothing Then
                ' Computed from the current session manager. An empty result "" is cached like any
                ' other value, because only Nothing triggers a recompute.
                _QBXMLVersion = QBFCLatestVersion(QBSessionMgr)
                Return _QBXMLVersion
            Else
                Return _QBXMLVersion
            End If
        End Get
        Set(ByVal value As String)
            _QBXMLVersion = value
        End Set
    End Property
    Dim ApplicationName As String
    Private newPropertyValue As String
    Private Const DataExtensionGUI As String = "{A76F3825-FE8A-4EB4-B875-1EC333D543C7}"
    Private _Items As CommonTables.ComboDisplayDataTable

#End Region



#Region " Constructors and Destructor "

    ''' <summary>
    ''' Opens a connection and begins a session on the company file already open in QuickBooks, so
    ''' construction fails if QuickBooks or a file is unavailable. A Nothing or empty version falls
    ''' back to Pro, 2006, US; a missing year alone falls back to 2009.
    ''' </summary>
    Public Sub New(ByVal iApplicationName As String,
                   ByVal iQBVersion As String,
                   ByVal iQBVersionYear As String,
                   ByVal iQBCountryCode As String)

        MyBase.New(iApplicationName, iQBVersion, iQBVersionYear, iQBCountryCode)

        log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)

        ApplicationName = iApplicationName

        'this has to be done before connecting to QB as the QB connection is not an enterprise one
        _Items = Nothing

        QBConnected = False

        'added to distract Unattended Application Access Required dialog from appearing
        If iQBVersion Is Nothing Then
            QBVersion = "QuickBooks Pro"
            QBVersionYear = "2006"
            QBCountryCode = "US"
        Else
            ' iQBCountryCode is dereferenced below, so it must not be Nothing whenever a version
            ' is given.
            If iQBVersion.Length > 0 Then
                QBVersion = iQBVersion
                QBVersionYear = iQBVersionYear
                If String.IsNullOrEmpty(QBVersionYear) Then
                    QBVersionYear = "2009"
                End If

                'UK=United Kingdom
                'SA=South Africa
                'QB Desktop classes don't recognize 'SA', so change to 'UK'
                If iQBCountryCode.Equals("SA") Then
                    QBCountryCode = "UK"
                Else
                    QBCountryCode = iQBCountryCode
                End If
            Else
                QBVersion = "QuickBooks Pro"
                QBVersionYear = "2006"
                QBCountryCode = "US"
            End If
        End If

        ' This overload begins a session and sets QBXMLVersion, so the log line below reads the
        ' cached value.
        Try
            ConnectToQB(iApplicationName)
        Catch
            ' The connection opened so far is closed, and any failure there is ignored.
            Try
                DisconnectFromQB()
            Catch disconnectEx As System.Exception
            End Try
            Throw
        End Try

        log.Info("QBXMLVersion:  " & QBXMLVersion)
        log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Only opens the connection and begins no session, so BeginSession must be called before
    ''' sending requests. The mode is kept in QBAttendedMode because BeginSession(filename)
    ''' reconnects with it. No default is supplied for a Nothing version here, and QBVersion must
    ''' not be Nothing because ConnectToQB calls Contains on it.
    ''' </summary>
    Public Sub New(ByVal iApplicationName As String,
                   ByVal mode As Common.AttendedMode,
                   ByVal iQBVersion As String,
                   ByVal iQBVersionYear As String,
                   ByVal iQBCountryCode As String)

        MyBase.New(iApplicationName, iQBVersion, iQBVersionYear, iQBCountryCode)

        log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)

        ApplicationName = iApplicationName

        QBConnected = False

        'added to distract Unattended Application Access Required dialog from appearing
        QBVersion = iQBVersion
        QBVersionYear = iQBVersionYear
        If String.IsNullOrEmpty(QBVersionYear) Then
            QBVersionYear = "2009"
        End If

        'UK=United Kingdom
        'SA=South Africa
        'QB Desktop classes don't recognize 'SA', so change to 'UK'
        If iQBCountryCode.Equals("SA") Then
            QBCountryCode = "UK"
        Else
            QBCountryCode = iQBCountryCode
        End If

        QBAttendedMode = mode

        ConnectToQB(iApplicationName, mode)

        log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' State is cleared whether or not disconnecting succeeds, and any exception from
    ''' DisconnectFromQB stops here.
    ''' </summary>
    Public Overrides Sub Dispose()

        Try

            DisconnectFromQB()
            QBConnected = False
            QBVersion = ""
            QBVersionYear = ""

        Catch ex As System.Exception
            QBVersion = ""
            QBVersionYear = ""
            QBConnected = False
        End Try

    End Sub

    ''' <summary>
    ''' Any failure, including a COM error from OpenConnection2, jumps to errorhandler with
    ''' QBConnected still False. Both branches below use ctLocalQBD; the year test only decides
    ''' whether auth flags are set.
    ''' </summary>
    Private Sub ConnectToQB(ByVal iApplicationName As String,
                           ByVal mode As Common.AttendedMode)

        log.Debug("Enter:" & String.Concat(MethodBase.GetCurrentMethod().Name))
        On Error GoTo errorhandler

        QBSessionMgr = New QBFC13Lib.QBSessionManager

        Dim lngAuthFlags As Long = 0
        Dim QBPrefs As IQBAuthPreferences = QBSessionMgr.QBAuthPreferences

        QBPrefs.PutIsReadOnly(False)

        'dont force the user to answer the application access dialog
        If mode = Common.AttendedMode.Unattended Then
            QBPrefs.PutUnattendedModePref(ENUnattendedModePrefType.umptRequired)
        Else
            QBPrefs.PutUnattendedModePref(ENUnattendedModePrefType.umptOptional)
        End If

        QBPrefs.PutPersonalDataPref(ENPersonalDataPrefType.pdptNotNeeded)
        Dim upgradeStatus As ENConnectionType

        ' This uses Contains, while IsSimpleStart uses Equals. A longer edition name containing
        ' this text therefore gets only flag 1 here, but IsSimpleStart returns False.
        If QBVersion.Contains("QuickBooks Simple Start") Then
            lngAuthFlags = lngAuthFlags Or 1
            QBPrefs.PutAuthFlags(lngAuthFlags)
            upgradeStatus = ENConnectionType.ctLocalQBD
        Else
            'If a user has ignored the 2009 update, attempting to connect to
            'QuickBooks 2009 and doing a BeginSession will
            'trigger an Upgrade to QuickBooks 2009 window. IMHO, this appears to be a bug.
            'You can prevent this from happening by doing a BeginSession with a
            'omDontCare parameter and not connect with the qbUpdateOn flag set.
            'during a BeginSession after the connect, you will have to trap for the
            'scenario where this returns qbFileNeedsUpdate (-6000). This actually has happened
            'this is what you get when your company data is from an earlier version of
            'quickbooks and you try to access the data but it needs to be converted.
            'THE FIX:
            'When the code is attempting to connect to QuickBooks 2009
            'add the qbUpdateOn flag after all other flags and your
            'company data will be correctly updated when a BeginSession is done with
            'omDontCare parameter.
            '************************************************************************************
            'http://support.quickbooks.intuit.com/support/Butler.aspx?aid=14104&q_id=4590611132
            '************************************************************************************
            'QB Desktop Enterprise (2009 version) now takes an upgrade to QB Desktop Enterprise 2009 R2.

            'NOTE:  If you try to connect to QB Desktop with a version prior to its date of release,
            'you will get the following error:
            'Exception of type System.Runtime.InteropServices.COMException
            'Message = "The message was sent to a QuickBooks version (8.0)
            'that is incompatible with the QBXML version (9.0) in which the message was written."

            If QBVersionYear >= "2006" And QBCountryCode.Equals("US") Or (QBVersionYear >= "2008") Then
                ' The test above reads as (year >= "2006" And US) Or year >= "2008", because And
                ' binds tighter than Or. Years compare as strings, which orders correctly only for
                ' four-digit years. And/Or do not short-circuit, so QBCountryCode must not be
                ' Nothing. The four flags below combine to 15.
                lngAuthFlags = lngAuthFlags Or 8
                lngAuthFlags = lngAuthFlags Or 4
                lngAuthFlags = lngAuthFlags Or 2
                lngAuthFlags = lngAuthFlags Or 1
                QBPrefs.PutAuthFlags(lngAuthFlags)
                upgradeStatus = ENConnectionType.ctLocalQBD
            Else
                upgradeStatus = ENConnectionType.ctLocalQBD
            End If
        End If

        AppName = iApplicationName
        log.Debug("About to connect again.")
        QBSessionMgr.OpenConnection2("", iApplicationName, upgradeStatus)
        QBConnected = True

        log.Debug("Connected to QB for the second time")

        Exit Sub
errorhandler:
        log.Error("Exit:" & String.Concat(MethodBase.GetCurrentMethod().Name, " ErrorNumber: ", Err.Number.ToString, " Description:", Err.Description))
        ' &H80040416 is a negative Integer literal in VB, matching the signed value in Err.Number.
        ' Known HRESULTs map to specific exception types; anything else becomes
        ' GeneralAcctSoftException with the code in decimal and hex.
        If Err.Number = &H80040416 Then
            Throw New AcctingBaseClass.AcctSoftCommon.AcctNotRunningException()
        End If
        If Err.Number = &H80040408 Then
            Throw New AcctingBaseClass.AcctSoftCommon.AcctNotRunningException()
        End If
        If Err.Number = &H80040422 Then
            Throw New AcctingBaseClass.AcctSoftCommon.SingleUserException()
        End If
        If Err.Number = &H80040417 Then
            Throw New AcctingBaseClass.AcctSoftCommon.NoCompanyFileException()
        End If
        Throw New AcctingBaseClass.AcctSoftCommon.GeneralAcctSoftException("HRESULT = " & Err.Number.ToString & " (" & Hex(Err.Number) & ") " & Err.Description)
    End Sub

    ''' <summary>
    ''' Sets the same flags as ConnectToQB but uses ctLocalQBDLaunchUI, so QuickBooks may be
    ''' started; no session is begun. For Online Edition the connection is opened with ctRemoteQBOE,
    ''' closed, then opened again below with the same type.
    ''' </summary>
    Private Sub ConnectToQbWithUI(ByVal iApplicationName As String,
                          ByVal mode As Common.AttendedMode)

        log.Debug("Enter:" & String.Concat(MethodBase.GetCurrentMethod().Name))
        On Error GoTo errorhandler

        QBSessionMgr = New QBFC13Lib.QBSessionManager

        Dim lngAuthFlags As Long = 0
        Dim QBPrefs As IQBAuthPreferences

        Dim upgradeStatus As ENConnectionType

        'online edition does not allow to QBFCLatestversion
        'so a launchUI connection has to be made.
        If QBVersion.Equals("QuickBooks Online Edition") Then
            upgradeStatus = ENConnectionType.ctRemoteQBOE
            log.Debug("About to connect")
            QBSessionMgr.OpenConnection2("", iApplicationName, upgradeStatus)
            log.Debug("Connected to QB for the first time")

            QBSessionMgr.CloseConnection()
        Else
            QBPrefs = QBSessionMgr.QBAuthPreferences

            QBPrefs.PutIsReadOnly(False)

            'dont force the user to answer the application access dialog
            If mode = Common.AttendedMode.Unattended Then
                QBPrefs.PutUnattendedModePref(ENUnattendedModePrefType.umptRequired)
            Else
                QBPrefs.PutUnattendedModePref(ENUnattendedModePrefType.umptOptional)
            End If


            QBPrefs.PutPersonalDataPref(ENPersonalDataPrefType.pdptNotNeeded)


            If QBVersion.Contains("QuickBooks Simple Start") Then
                lngAuthFlags = lngAuthFlags Or 1
                QBPrefs.PutAuthFlags(lngAuthFlags)
                upgradeStatus = ENConnectionType.ctLocalQBD
            Else
                'If a user has ignored the 2009 update, attempting to connect to
                'QuickBooks 2009 and doing a BeginSession will
                'trigger an Upgrade to QuickBooks 2009 window. IMHO, this appears to be a bug.
                'You can prevent this from happening by doing a BeginSession with a
                'omDontCare parameter and not connect with the qbUpdateOn flag set.
                'during a BeginSession after the connect, you will have to trap for the
                'scenario where this returns qbFileNeedsUpdate (-6000). This actually has happened
                'this is what you get when your company data is from an earlier version of
                'quickbooks and you try to access the data but it needs to be converted.
                'THE FIX:
                'When the code is attempting to connect to QuickBooks 2009
                'add the qbUpdateOn flag after all other flags and your
                'company data will be correctly updated when a BeginSession is done with
                'omDontCare parameter.
                '************************************************************************************
                'http://support.quickbooks.intuit.com/support/Butler.aspx?aid=14104&q_id=4590611132
                '************************************************************************************
                'QB Desktop Enterprise (2009 version) now takes an upgrade to QB Desktop Enterprise 2009 R2.

                'NOTE:  If you try to connect to QB Desktop with a version prior to its date of release,
                'you will get the following error:
                'Exception of type System.Runtime.InteropServices.COMException
                'Message = "The message was sent to a QuickBooks version (8.0)
                'that is incompatible with the QBXML version (9.0) in which the message was written."

                If QBVersionYear >= "2006" And QBCountryCode.Equals("US") Or (QBVersionYear >= "2008") Then
                    lngAuthFlags = lngAuthFlags Or 8
                    lngAuthFlags = lngAuthFlags Or 4
                    lngAuthFlags = lngAuthFlags Or 2
                    lngAuthFlags = lngAuthFlags Or 1
                    QBPrefs.PutAuthFlags(lngAuthFlags)
                    upgradeStatus = ENConnectionType.ctLocalQBDLaunchUI
                Else
                    upgradeStatus = ENConnectionType.ctLocalQBDLaunchUI
                End If
            End If

        End If

        AppName = iApplicationName
        log.Debug("About to connect again.")
        QBSessionMgr.OpenConnection2("", iApplicationName, upgradeStatus)
        QBConnected = True

        log.Debug("Connected to QB for the second time")

        Exit Sub
errorhandler:
        log.Error("Exit:" & String.Concat(MethodBase.GetCurrentMethod().Name, " ErrorNumber: ", Err.Number.ToString, " Description:", Err.Description))
        If Err.Number = &H80040416 Then
            Throw New AcctingBaseClass.AcctSoftCommon.AcctNotRunningException()
        End If
        If Err.Number = &H80040408 Then
            Throw New AcctingBaseClass.AcctSoftCommon.AcctNotRunningException()
        End If
        If Err.Number = &H80040422 Then
            Throw New AcctingBaseClass.AcctSoftCommon.SingleUserException()
        End If
        If Err.Number = &H80040417 Then
            Throw New AcctingBaseClass.AcctSoftCommon.NoCompanyFileException()
        End If
        Throw New AcctingBaseClass.AcctSoftCommon.GeneralAcctSoftException("HRESULT = " & Err.Number.ToString & " (" & Hex(Err.Number) & ") " & Err.Description)
    End Sub

    ''' <summary>
    ''' Used by the first constructor. It always uses optional unattended mode and begins a session
    ''' on whichever file is open (""). A result of "2" means the highest offered version was 2.0,
    ''' after the Double-to-String conversion in QBFCLatestVersion.
    ''' </summary>
    Private Sub ConnectToQB(ByVal iApplicationName As String)

        log.Debug("Enter:" & String.Concat(MethodBase.GetCurrentMethod().Name))
        On Error GoTo errorhandler

        QBSessionMgr = New QBFC13Lib.QBSessionManager

        Dim lngAuthFlags As Long = 0
        Dim QBPrefs As IQBAuthPreferences = QBSessionMgr.QBAuthPreferences

        QBPrefs.PutIsReadOnly(False)

        'dont force the user to answer the application access dialog
        QBPrefs.PutUnattendedModePref(ENUnattendedModePrefType.umptOptional)
        QBPrefs.PutPersonalDataPref(ENPersonalDataPrefType.pdptNotNeeded)
        Dim upgradeStatus As ENConnectionType

        If QBVersion.Contains("QuickBooks Simple Start") Then
            lngAuthFlags = lngAuthFlags Or 1
            QBPrefs.PutAuthFlags(lngAuthFlags)
            upgradeStatus = ENConnectionType.ctLocalQBD
        Else
            'If a user has ignored the 2009 update, attempting to connect to
            'QuickBooks 2009 and doing a BeginSession will
            'trigger an Upgrade to QuickBooks 2009 window. IMHO, this appears to be a bug.
            'You can prevent this from happening by doing a BeginSession with a
            'omDontCare parameter and not connect with the qbUpdateOn flag set.
            'during a BeginSession after the connect, you will have to trap for the
            'scenario where this returns qbFileNeedsUpdate (-6000). This actually has happened
            'this is what you get when your company data is from an earlier version of
            'quickbooks and you try to access the data but it needs to be converted.
            'THE FIX:
            'When the code is attempting to connect to QuickBooks 2009
            'add the qbUpdateOn flag after all other flags and your
            'company data will be correctly updated when a BeginSession is done with
            'omDontCare parameter.
            '************************************************************************************
            'http://support.quickbooks.intuit.com/support/Butler.aspx?aid=14104&q_id=4590611132
            '************************************************************************************
            'QB Desktop Enterprise (2009 version) now takes an upgrade to QB Desktop Enterprise 2009 R2.

            'NOTE:  If you try to connect to QB Desktop with a version prior to its date of release,
            'you will get the following error:
            'Exception of type System.Runtime.InteropServices.COMException
            'Message = "The message was sent to a QuickBooks version (8.0)
            'that is incompatible with the QBXML version (9.0) in which the message was written."

            If QBVersionYear >= "2006" And QBCountryCode.Equals("US") Or (QBVersionYear >= "2008") Then
                lngAuthFlags = lngAuthFlags Or 8
                lngAuthFlags = lngAuthFlags Or 4
                lngAuthFlags = lngAuthFlags Or 2
                lngAuthFlags = lngAuthFlags Or 1
                QBPrefs.PutAuthFlags(lngAuthFlags)
                upgradeStatus = ENConnectionType.ctLocalQBD
            Else
                upgradeStatus = ENConnectionType.ctLocalQBD
            End If
        End If

        AppName = iApplicationName
        log.Info("Connecting to QB:  " & iApplicationName)
        QBSessionMgr.OpenConnection2("", iApplicationName, upgradeStatus)
        log.Info("Begin QB Session:  " & iApplicationName)
        QBSessionMgr.BeginSession("", ENOpenMode.omDontCare)

        QBXMLVersion = QBFCLatestVersion(QBSessionMgr)
        log.Info("QBXMLVersion:  " & QBXMLVersion)
        QBConnected = True

        log.Info("QBXMLVersion:  " & QBXMLVersion)

        On Error GoTo 0
        If QBXMLVersion = "2" Then
            Throw New AcctingBaseClass.AcctSoftCommon.InvalidAcctSoftVersion
        End If

        Exit Sub
errorhandler:
        log.Error("Exit:" & String.Concat(MethodBase.GetCurrentMethod().Name, " ErrorNumber: ", Err.Number.ToString, " Description:", Err.Description))
        If Err.Number = &H80040416 Then
            Throw New AcctingBaseClass.AcctSoftCommon.AcctNotRunningException()
        End If
        If Err.Number = &H80040408 Then
            Throw New AcctingBaseClass.AcctSoftCommon.AcctNotRunningException()
        End If
        If Err.Number = &H80040422 Then
            Throw New AcctingBaseClass.AcctSoftCommon.SingleUserException()
        End If
        If Err.Number = &H80040417 Then
            Throw New AcctingBaseClass.AcctSoftCommon.NoCompanyFileException()
        End If
        Throw New AcctingBaseClass.AcctSoftCommon.GeneralAcctSoftException("HRESULT = " & Err.Number.ToString & " (" & Hex(Err.Number) & ") " & Err.Description)

    End Sub

    ''' <summary>
    ''' EndSession is attempted only when QBConnected is set; CloseConnection runs in both cases.
    ''' The caught exception is replaced by a plain System.Exception built from Err, so its original
    ''' type is not passed on.
    ''' </summary>
    Private Sub DisconnectFromQB()
        Try

            If QBConnected Then
                QBSessionMgr.EndSession()
                QBSessionMgr.CloseConnection()
            Else
                QBSessionMgr.CloseConnection()
            End If

        Catch exc As System.Exception
            ' rethrow exc as new exception
            Throw New System.Exception("HRESULT = " & CStr(Err.Number) & " (" & Hex(Err.Number) & ") " & Err.Description)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Any existing session is ended first and that failure ignored, since there may be none. The
    ''' new session opens on whichever company file QuickBooks has open.
    ''' </summary>
    Public Overrides Sub BeginSession()

        MyBase.BeginSession()

        log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)

        'must do the beginsession without the parameters 
        'because of some weird issue w/ the session begin and end
        Try
            Try
                'after a user opens QuickBooks, does a session end and a session begin
                'needs to be done start another OLE connection
                QBSessionMgr.EndSession()
            Catch ex As System.Exception

            End Try
            QBSessionMgr.BeginSession("", ENOpenMode.omDontCare)
        Catch exc As System.Exception

            If exc.Message.Contains("EndSession") Then
                QBSessionMgr.EndSession()
                QBSessionMgr.BeginSession("", ENOpenMode.omDontCare)
            Else
                log.Error("Begin Session Failed", exc)
                Throw exc
            End If
        End Try

        ' Refreshed because the file now open may offer different qbXML versions than before.
        QBXMLVersion = QBFCLatestVersion(QBSessionMgr)

        QBConnected = True
        If QBXMLVersion = "2" Then
            log.Error(MethodBase.GetCurrentMethod.Name & " Invalid Version: QuickBooks 2002 version")
            Throw New AcctingBaseClass.AcctSoftCommon.InvalidAcctSoftVersion
        End If
        log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)

    End Sub

    ''' <summary>
    ''' Recovery runs only for a COMException. Depending on the message, it kills QuickBooks or asks
    ''' the user to grant access, then builds a new connection with QBAttendedMode and retries once.
    ''' QBAttendedMode is assigned only by the second constructor. A failure in the retry is
    ''' rethrown from the inner Catch and never reaches the outer Catch, so the message box at the
    ''' end appears only for non-COM exceptions from the first attempt.
    ''' </summary>
    Public Overrides Sub BeginSession(ByVal filename As String)

        MyBase.BeginSession(filename)

        log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)

        'must do the beginsession without the parameters 
        'because of some weird issue w/ the session begin and end
        Try
            QBSessionMgr.EndSession()
        Catch ex As System.Exception

        End Try

        Try
            QBSessionMgr.BeginSession(filename, ENOpenMode.omDontCare)
            QBXMLVersion = QBFCLatestVersion(QBSessionMgr)
            QBConnected = True
        Catch exc As System.Runtime.InteropServices.COMException
            Try
                If exc.Message.Contains("A QuickBooks company data file is already open and it is different") Or exc.Message.Contains("Could not Start QuickBooks.") Then
                    Dim P() As Process
                    ' Every process named qbw32 that this process can see is killed, losing any
                    ' unsaved work in it. The match that leads here is on English message text.
                    P = System.Diagnostics.Process.GetProcessesByName("qbw32")

                    For Each Pa As Process In P
                        Pa.Kill()
                    Next
                ElseIf exc.Message.Contains("This application is not allowed to log into this QuickBooks company data file automatically") Then
                    ' MsgBox is modal, so the next line runs only after the user clicks OK. The
                    ' session begun on the open file ("") is what gives QuickBooks the chance to
                    ' grant access, and it is ended straight away.
                    MsgBox(String.Format("The QuickBooks file {0} needs to allow access to the application.  Please open QuickBooks company file as Admin.  Once open please click Ok below and allow access from QuickBooks.", filename))
                    QBSessionMgr.BeginSession("", ENOpenMode.omDontCare)
                    QBXMLVersion = QBFCLatestVersion(QBSessionMgr)
                    QBSessionMgr.EndSession()
                    MsgBox("Please close the company file but leave QuickBooks open.  We will continue processing.")
                Else
                    log.Error("Error starting QuickBooks with company file:  " & filename, exc)
                End If

                ' A failure here is ignored, since there may be no session to end. The old
                ' connection is closed before a new one replaces it.
                Try
                    QBSessionMgr.EndSession()
                Catch endEx As System.Exception
                End Try
                Try
                    QBSessionMgr.CloseConnection()
                Catch closeEx As System.Exception
                End Try

                'QB needs to start in unattended mode then it will start
                'after the first session begins and ends it can be connected to via 
                'attended or unattended
                ConnectToQB(ApplicationName, QBAttendedMode)
                QBSessionMgr.BeginSession(filename, ENOpenMode.omDontCare)

                QBXMLVersion = QBFCLatestVersion(QBSessionMgr)
                QBConnected = True
            Catch ex As System.Exception
                log.Debug("Error in Begin Session", ex)
                Throw
            End Try

        Catch ex As System.Exception
            log.Debug("Error in Begin Session", ex)
            MsgBox(ex.Message)
            Throw
        End Try

        log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)

    End Sub

    ''' <summary>
    ''' Replaces the current connection with a LaunchUI one in unattended mode, so QuickBooks can be
    ''' started if it is closed. Errors are logged at Debug and never rethrown, so callers get no
    ''' exception when the session could not be opened.
    ''' </summary>
    Public Overrides Sub BeginSessionWithUI(ByVal filename As String)

        MyBase.BeginSession(filename)

        log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)

        'must do the beginsession without the parameters 
        'because of some weird issue w/ the session begin and end
        Try
            QBSessionMgr.EndSession()
        Catch ex As System.Exception

        End Try

        Try
            QBConnected = False
            DisconnectFromQB()
            ConnectToQbWithUI(ApplicationName, Common.AttendedMode.Unattended)

            QBSessionMgr.BeginSession(filename, ENOpenMode.omDontCare)
            QBXMLVersion = QBFCLatestVersion(QBSessionMgr)
            QBConnected = True
        Catch exc As System.Runtime.InteropServices.COMException
            Try
                If exc.Message.Contains("A QuickBooks company data file is already open and it is different") Then
                    Dim P() As Process
                    P = System.Diagnostics.Process.GetProcessesByName("qbw32")

                    For Each Pa As Process In P
                        Pa.Kill()
                    Next
                Else
                    MsgBox(exc.Message)
                End If

                Try
                    QBSessionMgr.EndSession()
                Catch endEx As System.Exception
                End Try

                'Application will try to open QB via a unattended mode and if an error occurs q close will be
                'issued to make sure QB is closed.
                ConnectToQB(ApplicationName, Common.AttendedMode.Unattended)
                QBSessionMgr.BeginSession(filename, ENOpenMode.omDontCare)
                QBXMLVersion = QBFCLatestVersion(QBSessionMgr)
                QBConnected = True
            Catch ex As System.Exception
                log.Debug("Error in Begin Session", ex)
            End Try

        Catch ex As System.Exception
            log.Debug("Error in Begin Session", ex)
        End Try

        log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)

    End Sub

    ''' <summary>
    ''' If EndSession throws, CloseConnection is skipped and QBConnected stays True. Errors are
    ''' logged, not thrown.
    ''' </summary>
    Public Overrides Sub EndSession()
        log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)
        Try
            QBSessionMgr.EndSession()
            QBSessionMgr.CloseConnection()

            QBConnected = False
        Catch ex As System.Exception
            log.Error(MethodBase.GetCurrentMethod.Name, ex)
        End Try
        log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Chooses the request format from the cached QBXMLVersion. An unparseable version becomes 0
    ''' and throws InvalidAcctSoftVersion. For example, US with year 2010 and version "10" gets 6.0,
    ''' since nothing between 6 and 12 is offered; a non-US file reporting "9" gets 8.0.
    ''' </summary>
    Private Function GetLatestMsgSetRequest() As IMsgSetRequest
        log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)
        Dim MsgSetRequest As IMsgSetRequest

        'QBFC12 returns the version of QBXML
        'in https://developer.intuit.com/v2/documentation/qbfc/2.0/compatibilityguide/qbfc_compatibilitymatrix.html

        Dim qbFCQBXML As Decimal
        Decimal.TryParse(QBXMLVersion, qbFCQBXML)
        If QBCountryCode.Equals("AU") Then
            ' Australia always gets US 6.1, whatever version QuickBooks reports.
            MsgSetRequest = QBSessionMgr.CreateMsgSetRequest("US", 6, 1)                    'Must be "US" for AU
        ElseIf QBVersionYear > 2007 And QBCountryCode.Equals("US") Then
            If qbFCQBXML >= 13 Then
                MsgSetRequest = QBSessionMgr.CreateMsgSetRequest("US", 13, 0)
            ElseIf qbFCQBXML >= 12 Then
                MsgSetRequest = QBSessionMgr.CreateMsgSetRequest("US", 12, 0)
            ElseIf qbFCQBXML >= 6 Then
                MsgSetRequest = QBSessionMgr.CreateMsgSetRequest("US", 6, 0)
            ElseIf qbFCQBXML >= 5 Then
                MsgSetRequest = QBSessionMgr.CreateMsgSetRequest("US", 5, 0)
            Else
                Throw New AcctingBaseClass.AcctSoftCommon.InvalidAcctSoftVersion
            End If

        Else 'QBCountryCode.Equals("US") = False OR QBVersionYear <= 2007
            If qbFCQBXML >= 8 Then
                MsgSetRequest = QBSessionMgr.CreateMsgSetRequest(QBCountryCode, 8, 0)
            ElseIf qbFCQBXML >= 7 Then
                MsgSetRequest = QBSessionMgr.CreateMsgSetRequest(QBCountryCode, 7, 0)
            ElseIf qbFCQBXML >= 6 Then
                MsgSetRequest = QBSessionMgr.CreateMsgSetRequest(QBCountryCode, 6, 0)
            ElseIf qbFCQBXML >= 5 Then
                MsgSetRequest = QBSessionMgr.CreateMsgSetRequest(QBCountryCode, 5, 0)
            ElseIf qbFCQBXML >= 4 Then
                MsgSetRequest = QBSessionMgr.CreateMsgSetRequest(QBCountryCode, 4, 0)
            ElseIf qbFCQBXML >= 3 Then
                MsgSetRequest = QBSessionMgr.CreateMsgSetRequest(QBCountryCode, 3, 0)
            ElseIf qbFCQBXML = 2.1 Then
                MsgSetRequest = QBSessionMgr.CreateMsgSetRequest(QBCountryCode, 2, 1)
            Else
                Throw New AcctingBaseClass.AcctSoftCommon.InvalidAcctSoftVersion
            End If
        End If
        log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
        Return MsgSetRequest
    End Function

    Public Function IsSimpleStart() As Boolean
        Return QBVersion.Equals("QuickBooks Simple Start")
    End Function
    Public Function IsQBOE() As Boolean
        Return QBVersion.Equals("QuickBooks Online Edition")
    End Function

    Public Overrides Function SupportsPayments() As Boolean
        Return True
    End Function

    Public Overrides Function SupportsUndepositedFunds() As Boolean
        Return True
    End Function

    Public Function SupportsDeposits() As Boolean
        Return Not (QBVersion.Equals("QuickBooks Online Edition"))
    End Function

    Public Overrides Function SupportsBillPayments() As Boolean
        Return Not (QBVersion.Equals("QuickBooks Online Edition") Or
            QBVersion.Equals("QuickBooks Simple Start"))
    End Function

    Dim QBTranTypes As ArrayList
    Dim QBCCTranTypes As ArrayList
    Private AppName As String
    ''' <summary>
    ''' QBCountryCode never holds "SA", because the constructors map it to "UK", so this test reads
    ''' CountryCode from the base class. The list is cached in QBTranTypes and the same instance is
    ''' returned on later calls, so changes a caller makes to it persist.
    ''' </summary>
    Public Function GetBankTransTypes() As ArrayList
        If QBTranTypes Is Nothing Then
            QBTranTypes = New ArrayList
            If QBVersion.Equals("QuickBooks Simple Start") Then
                QBTranTypes.Add("Check")
                QBTranTypes.Add("Deposit")
                QBTranTypes.Add("Payment")
            ElseIf QBVersion.Equals("QuickBooks Online Edition") Then
                QBTranTypes.Add("Check")
                QBTranTypes.Add("Payment")
            Else
                If CountryCode = "SA" Then
                    QBTranTypes.Add("Cheque")
                    QBTranTypes.Add("Deposit")
                    QBTranTypes.Add("Payment Received")
                    QBTranTypes.Add("Bill Payment")
                Else
                    QBTranTypes.Add("Check")
                    QBTranTypes.Add("Deposit")
                    QBTranTypes.Add("Payment")
                    QBTranTypes.Add("Bill Payment")
                End If
            End If
        End If
        Return QBTranTypes
    End Function

    Public Overrides Function GetCCTransTypes() As ArrayList

        If QBCCTranTypes Is Nothing Then
            QBCCTranTypes = New ArrayList
            QBCCTranTypes.Add("CC")
            QBCCTranTypes.Add("CC Credit")
            QBCCTranTypes.Add("Bill Payment-CC")
        End If
        Return QBCCTranTypes
    End Function

    ''' <summary>
    ''' Returns the highest qbXML version the session offers, as text converted from a Double. For
    ''' example, {"1.0","2.0","13.0"} gives "13" and {"2.1"} gives "2.1". An empty array skips the
    ''' loop and returns "".
    ''' </summary>
    Public Function QBFCLatestVersion(ByRef SessionManager As QBSessionManager) As String

        log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)


        Dim QBXMLVersionsForSession As String() = SessionManager.QBXMLVersionsForSession.Clone
        Dim i As Int32
        Dim QBXMLAvailable As Double
        Dim highestQBXMLVersion As Double = 0
        Dim highestQBXMLVersionStr As String = ""

        For i = LBound(QBXMLVersionsForSession) To UBound(QBXMLVersionsForSession)
            ' Not binds tighter than And, so this is (not US) And year < "2008". For such entries
            ' the first two characters are removed, so each entry must be at least two characters
            ' long. Val reads only the leading number and returns 0 for text it cannot parse.
            If Not QBCountryCode.Equals("US") And QBVersionYear < "2008" Then
                QBXMLAvailable = Val(QBXMLVersionsForSession(i).Remove(0, 2))
            Else
                QBXMLAvailable = Val(QBXMLVersionsForSession(i))
            End If
            If QBXMLAvailable > highestQBXMLVersion Then
                highestQBXMLVersion = QBXMLAvailable
                highestQBXMLVersionStr = QBXMLAvailable
            End If
        Next

        log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)

        Return highestQBXMLVersionStr

    End Function

End Class
