' A SOAP client for a registration web service, together with the data types its calls send and
' receive. WS_Registration exposes five service operations, and each one comes in a blocking form
' and an event-based asynchronous form. The blocking form returns the first element of the
' response array. The asynchronous form hands a cached callback to InvokeAsync, and that callback
' raises a Completed event carrying an operation-specific EventArgs whose Result reads the same
' first element. RegistrationConfig, BusinessRegInfo and Address make up the request payload for
' registration, and WebRequestStatus is its reply. The Url and UseDefaultCredentials properties
' share one flag, so that default Windows credentials are switched on only for a local development
' endpoint and are switched off again when the client moves away from it.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEVRETIX

    ''' <summary>
    ''' The binding attribute ties these methods to the service's SOAP binding name, and XmlInclude
    ''' of Object() lets the serializer handle the untyped array that GetSubscriptions returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WS_RegistrationSoap", [Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Object()))>  _
    Public Class WS_Registration
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Each completion callback field starts as Nothing and is filled on the first asynchronous
        ''' call of its operation, so one delegate instance is reused for every later call of that
        ''' operation.
        ''' </summary>
        Private HasValidSubscriptionOperationCompleted As System.Threading.SendOrPostCallback

        Private HasValidSubscriptionAndBusinessIDOperationCompleted As System.Threading.SendOrPostCallback

        Private HasValidSubscriptionKeyOperationCompleted As System.Threading.SendOrPostCallback

        Private RegisterApplicationOperationCompleted As System.Threading.SendOrPostCallback

        Private GetSubscriptionsOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Records whether UseDefaultCredentials counts as caller-chosen. It is False only while
        ''' the constructor's local-endpoint rule is in force, and the Url setter undoes that rule
        ''' only while the flag is still False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        ''' <summary>
        ''' Reads the endpoint from application settings and decides the credential mode from it, so
        ''' a client works without any setup beyond its configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter below. The flag is still at its
            ' Boolean default of False here, so that setter's local-endpoint check also runs
            ' against the base class's starting Url.
            Me.Url = My.MySettings.Default.RegCommon_wsEVRETIX_WS_Registration
            ' For a localhost endpoint on a port of 1024 or higher, default credentials are turned
            ' on. The flag is then forced back to False, because the UseDefaultCredentials setter
            ' just set it to True, and leaving it True would stop a later Url change from undoing
            ' this implicit choice. The order of these two lines therefore matters.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the credential setting is treated as explicit, so later
                ' Url changes never touch it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Shadows the base Url so that moving off a local endpoint can reset credentials the
        ''' constructor turned on.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are dropped only when all three checks hold. For example, a client
                ' built on localhost port 8080 has default credentials on and the flag False, and
                ' setting Url to a remote host turns credentials off. If the caller had assigned
                ' UseDefaultCredentials at any point, the flag is True and the setting stays as
                ' the caller left it.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base property so that every assignment, including one from the constructor,
        ''' marks the setting as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' Raised from the completion callbacks on the context that started the call. Each event
        ''' only fires if a handler is attached when the operation finishes.
        ''' </summary>
        Public Event HasValidSubscriptionCompleted As HasValidSubscriptionCompletedEventHandler

        Public Event HasValidSubscriptionAndBusinessIDCompleted As HasValidSubscriptionAndBusinessIDCompletedEventHandler

        Public Event HasValidSubscriptionKeyCompleted As HasValidSubscriptionKeyCompletedEventHandler

        Public Event RegisterApplicationCompleted As RegisterApplicationCompletedEventHandler

        Public Event GetSubscriptionsCompleted As GetSubscriptionsCompletedEventHandler

        ''' <summary>
        ''' Document/literal wrapped style: the parameters go as child elements of one request
        ''' element named after the operation, and the action header and namespaces must match what
        ''' the service expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HasValidSubscription", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasValidSubscription(ByVal softwarekey As String) As SubscriptionStatus
            ' Invoke blocks until the reply arrives and returns the deserialized out values, with
            ' the return value first. A SOAP fault from the service surfaces as a thrown
            ' SoapException rather than as a status value.
            Dim results() As Object = Me.Invoke("HasValidSubscription", New Object() {softwarekey})
            Return CType(results(0),SubscriptionStatus)
        End Function

        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, which is the value CancelAsync
        ''' would need in order to target this call.
        ''' </summary>
        Public Overloads Sub HasValidSubscriptionAsync(ByVal softwarekey As String)
            Me.HasValidSubscriptionAsync(softwarekey, Nothing)
        End Sub

        Public Overloads Sub HasValidSubscriptionAsync(ByVal softwarekey As String, ByVal userState As Object)
            ' Lazy creation of the shared callback, so that repeated asynchronous calls do not
            ' allocate a new delegate each time.
            If (Me.HasValidSubscriptionOperationCompleted Is Nothing) Then
                Me.HasValidSubscriptionOperationCompleted = AddressOf Me.OnHasValidSubscriptionOperationCompleted
            End If
            ' InvokeAsync returns at once. The callback later receives an InvokeCompletedEventArgs
            ' holding the results, any error, the cancelled flag and the caller's userState.
            Me.InvokeAsync("HasValidSubscription", New Object() {softwarekey}, Me.HasValidSubscriptionOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Bridges the base class's generic completion into the typed event. With no handler
        ''' attached, the outcome, including any error, is simply dropped.
        ''' </summary>
        Private Sub OnHasValidSubscriptionOperationCompleted(ByVal arg As Object)
            ' HasValidSubscriptionCompletedEvent is the hidden delegate field that Visual Basic
            ' creates behind the event, so this tests whether any handler is subscribed.
            If (Not (Me.HasValidSubscriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results are passed through unread, so a failed or cancelled call only throws
                ' once a handler reads Result.
                RaiseEvent HasValidSubscriptionCompleted(Me, New HasValidSubscriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same wrapped literal binding as above, with two string elements sent in parameter order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HasValidSubscriptionAndBusinessID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasValidSubscriptionAndBusinessID(ByVal softwarekey As String, ByVal businessid As String) As SubscriptionStatus
            ' The array order must match the method's parameter order, because Invoke maps the
            ' values positionally onto the request elements.
            Dim results() As Object = Me.Invoke("HasValidSubscriptionAndBusinessID", New Object() {softwarekey, businessid})
            Return CType(results(0),SubscriptionStatus)
        End Function

        Public Overloads Sub HasValidSubscriptionAndBusinessIDAsync(ByVal softwarekey As String, ByVal businessid As String)
            Me.HasValidSubscriptionAndBusinessIDAsync(softwarekey, businessid, Nothing)
        End Sub

        Public Overloads Sub HasValidSubscriptionAndBusinessIDAsync(ByVal softwarekey As String, ByVal businessid As String, ByVal userState As Object)
            If (Me.HasValidSubscriptionAndBusinessIDOperationCompleted Is Nothing) Then
                Me.HasValidSubscriptionAndBusinessIDOperationCompleted = AddressOf Me.OnHasValidSubscriptionAndBusinessIDOperationCompleted
            End If
            Me.InvokeAsync("HasValidSubscriptionAndBusinessID", New Object() {softwarekey, businessid}, Me.HasValidSubscriptionAndBusinessIDOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Same bridging as the other callbacks, producing the event args type specific to this
        ''' operation.
        ''' </summary>
        Private Sub OnHasValidSubscriptionAndBusinessIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.HasValidSubscriptionAndBusinessIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HasValidSubscriptionAndBusinessIDCompleted(Me, New HasValidSubscriptionAndBusinessIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The integer arguments are value types, so they are always written into the request, and
        ''' a zero is sent as zero rather than omitted.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HasValidSubscriptionKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasValidSubscriptionKey(ByVal fspid As Integer, ByVal businessid As Integer, ByVal product As String, ByVal softwarekey As String) As SubscriptionStatus
            ' Four values are mapped positionally onto the request, so reordering the parameters
            ' changes what the service receives.
            Dim results() As Object = Me.Invoke("HasValidSubscriptionKey", New Object() {fspid, businessid, product, softwarekey})
            Return CType(results(0),SubscriptionStatus)
        End Function

        Public Overloads Sub HasValidSubscriptionKeyAsync(ByVal fspid As Integer, ByVal businessid As Integer, ByVal product As String, ByVal softwarekey As String)
            Me.HasValidSubscriptionKeyAsync(fspid, businessid, product, softwarekey, Nothing)
        End Sub

        Public Overloads Sub HasValidSubscriptionKeyAsync(ByVal fspid As Integer, ByVal businessid As Integer, ByVal product As String, ByVal softwarekey As String, ByVal userState As Object)
            If (Me.HasValidSubscriptionKeyOperationCompleted Is Nothing) Then
                Me.HasValidSubscriptionKeyOperationCompleted = AddressOf Me.OnHasValidSubscriptionKeyOperationCompleted
            End If
            Me.InvokeAsync("HasValidSubscriptionKey", New Object() {fspid, businessid, product, softwarekey}, Me.HasValidSubscriptionKeyOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Unwraps the completion data and raises HasValidSubscriptionKeyCompleted only when a
        ''' handler is present.
        ''' </summary>
        Private Sub OnHasValidSubscriptionKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.HasValidSubscriptionKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HasValidSubscriptionKeyCompleted(Me, New HasValidSubscriptionKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The whole RegistrationConfig object graph is serialized as the single request element,
        ''' including its nested BusinessRegInfo and Address.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterApplication", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterApplication(ByVal regconfig As RegistrationConfig) As WebRequestStatus
            ' The reply element is deserialized into a WebRequestStatus, whose fields tell the
            ' caller how the registration went.
            Dim results() As Object = Me.Invoke("RegisterApplication", New Object() {regconfig})
            Return CType(results(0),WebRequestStatus)
        End Function

        Public Overloads Sub RegisterApplicationAsync(ByVal regconfig As RegistrationConfig)
            Me.RegisterApplicationAsync(regconfig, Nothing)
        End Sub

        Public Overloads Sub RegisterApplicationAsync(ByVal regconfig As RegistrationConfig, ByVal userState As Object)
            If (Me.RegisterApplicationOperationCompleted Is Nothing) Then
                Me.RegisterApplicationOperationCompleted = AddressOf Me.OnRegisterApplicationOperationCompleted
            End If
            ' regconfig is serialized when the request is sent, not at this call, so changing the
            ' object before sending finishes can affect what goes out.
            Me.InvokeAsync("RegisterApplication", New Object() {regconfig}, Me.RegisterApplicationOperationCompleted, userState)
        End Sub

        Private Sub OnRegisterApplicationOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterApplicationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterApplicationCompleted(Me, New RegisterApplicationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The reply is declared as an untyped array, so each element's runtime type depends on how
        ''' the XML serializer reads the items the service sends.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSubscriptions", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSubscriptions(ByVal softwarekey As String) As Object()
            Dim results() As Object = Me.Invoke("GetSubscriptions", New Object() {softwarekey})
            ' The cast succeeds for a Nothing reply as well, so callers should check for Nothing
            ' before iterating.
            Return CType(results(0),Object())
        End Function

        Public Overloads Sub GetSubscriptionsAsync(ByVal softwarekey As String)
            Me.GetSubscriptionsAsync(softwarekey, Nothing)
        End Sub

        Public Overloads Sub GetSubscriptionsAsync(ByVal softwarekey As String, ByVal userState As Object)
            If (Me.GetSubscriptionsOperationCompleted Is Nothing) Then
                Me.GetSubscriptionsOperationCompleted = AddressOf Me.OnGetSubscriptionsOperationCompleted
            End If
            Me.InvokeAsync("GetSubscriptions", New Object() {softwarekey}, Me.GetSubscriptionsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises GetSubscriptionsCompleted with the raw results, leaving the cast to Object() for
        ''' the Result getter.
        ''' </summary>
        Private Sub OnGetSubscriptionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSubscriptionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSubscriptionsCompleted(Me, New GetSubscriptionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Forwards to the base cancel. A pending call started with the same userState then
        ''' completes with Cancelled set, so its Completed event still fires and reading Result
        ''' throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' Treats an endpoint as local only when its host is localhost, compared
        ''' case-insensitively, and its port is 1024 or higher. For example, port 8080 gives True,
        ''' while port 80, which is the default for http, gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws on a relative or malformed string, so a bad configured
            ' Url fails both the constructor and any Url assignment.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

    ''' <summary>
    ''' The registration request payload. The XML serializer writes each public read/write property
    ''' as a child element in declaration order, and Serializable also allows binary or remoting
    ''' copies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class RegistrationConfig

        Private fSPIDField As Integer

        Private regStatusField As ClientStatus

        ''' <summary>
        ''' Reference-typed fields left as Nothing are omitted from the request XML, while Integer
        ''' fields such as fSPIDField and businessIDField are always written, as 0 if never set.
        ''' </summary>
        Private busRegInfoField As BusinessRegInfo

        Private addrField As Address

        Private mACField As String

        Private aPPIDField As String

        Private businessIDField As Integer

        Private productNameField As String

        Private productVersionField As String

        Private countryCodeField As String

        Private fINameField As String

        ''' <summary>
        ''' Serialized as an element named FSPID. Renaming this property changes the XML the service
        ''' receives.
        ''' </summary>
        Public Property FSPID() As Integer
            Get
                Return Me.fSPIDField
            End Get
            Set
                Me.fSPIDField = value
            End Set
        End Property

        Public Property RegStatus() As ClientStatus
            Get
                Return Me.regStatusField
            End Get
            Set
                Me.regStatusField = value
            End Set
        End Property

        ''' <summary>
        ''' Nested object serialized as a child element. Leave it as Nothing to send no business
        ''' details.
        ''' </summary>
        Public Property BusRegInfo() As BusinessRegInfo
            Get
                Return Me.busRegInfoField
            End Get
            Set
                Me.busRegInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' Nested Address serialized as a child element with its own six string fields.
        ''' </summary>
        Public Property Addr() As Address
            Get
                Return Me.addrField
            End Get
            Set
                Me.addrField = value
            End Set
        End Property

        Public Property MAC() As String
            Get
                Return Me.mACField
            End Get
            Set
                Me.mACField = value
            End Set
        End Property

        Public Property APPID() As String
            Get
                Return Me.aPPIDField
            End Get
            Set
                Me.aPPIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Integer value sent as-is, with no validation on this side.
        ''' </summary>
        Public Property BusinessID() As Integer
            Get
                Return Me.businessIDField
            End Get
            Set
                Me.businessIDField = value
            End Set
        End Property

        Public Property ProductName() As String
            Get
                Return Me.productNameField
            End Get
            Set
                Me.productNameField = value
            End Set
        End Property

        Public Property ProductVersion() As String
            Get
                Return Me.productVersionField
            End Get
            Set
                Me.productVersionField = value
            End Set
        End Property

        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property

        Public Property FIName() As String
            Get
                Return Me.fINameField
            End Get
            Set
                Me.fINameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Contact and business details carried inside RegistrationConfig. Every member is a string, so
    ''' any formatting of phone, year or version values is the caller's job.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BusinessRegInfo

        Private businessNameField As String

        Private contactFirstNameField As String

        Private contactLastNameField As String

        Private contactSuffixField As String

        Private contactTitleField As String

        Private businessTypeField As String

        Private phoneNbrField As String

        Private phoneExtField As String

        Private emailField As String

        Private softwareVersionField As String

        Private softwareYearField As String

        Public Property BusinessName() As String
            Get
                Return Me.businessNameField
            End Get
            Set
                Me.businessNameField = value
            End Set
        End Property

        Public Property ContactFirstName() As String
            Get
                Return Me.contactFirstNameField
            End Get
            Set
                Me.contactFirstNameField = value
            End Set
        End Property

        Public Property ContactLastName() As String
            Get
                Return Me.contactLastNameField
            End Get
            Set
                Me.contactLastNameField = value
            End Set
        End Property

        Public Property ContactSuffix() As String
            Get
                Return Me.contactSuffixField
            End Get
            Set
                Me.contactSuffixField = value
            End Set
        End Property

        Public Property ContactTitle() As String
            Get
                Return Me.contactTitleField
            End Get
            Set
                Me.contactTitleField = value
            End Set
        End Property

        Public Property BusinessType() As String
            Get
                Return Me.businessTypeField
            End Get
            Set
                Me.businessTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' Phone number and extension are kept as separate strings, so an extension is never parsed
        ''' out of PhoneNbr here.
        ''' </summary>
        Public Property PhoneNbr() As String
            Get
                Return Me.phoneNbrField
            End Get
            Set
                Me.phoneNbrField = value
            End Set
        End Property

        Public Property PhoneExt() As String
            Get
                Return Me.phoneExtField
            End Get
            Set
                Me.phoneExtField = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property

        Public Property SoftwareVersion() As String
            Get
                Return Me.softwareVersionField
            End Get
            Set
                Me.softwareVersionField = value
            End Set
        End Property

        ''' <summary>
        ''' A string rather than a number, so the service receives whatever text the caller sets.
        ''' </summary>
        Public Property SoftwareYear() As String
            Get
                Return Me.softwareYearField
            End Get
            Set
                Me.softwareYearField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The reply to RegisterApplication: a success flag plus two free-form strings, whose contents
    ''' the service alone determines.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class WebRequestStatus

        Private successfullField As Boolean

        Private messageField As String

        Private dataField As String

        ''' <summary>
        ''' The element name must stay spelled exactly as the property name, because the serializer
        ''' matches reply elements by that name.
        ''' </summary>
        Public Property Successfull() As Boolean
            Get
                Return Me.successfullField
            End Get
            Set
                Me.successfullField = value
            End Set
        End Property

        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property

        ''' <summary>
        ''' Carries any extra payload the service returns as plain text. Any parsing is up to the
        ''' caller.
        ''' </summary>
        Public Property Data() As String
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Postal address carried inside RegistrationConfig, with Zip and Zip4 held as separate
    ''' strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Address

        Private addr1Field As String

        Private addr2Field As String

        Private cityField As String

        Private stateField As String

        Private zipField As String

        Private zip4Field As String

        Public Property Addr1() As String
            Get
                Return Me.addr1Field
            End Get
            Set
                Me.addr1Field = value
            End Set
        End Property

        Public Property Addr2() As String
            Get
                Return Me.addr2Field
            End Get
            Set
                Me.addr2Field = value
            End Set
        End Property

        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property

        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property

        Public Property Zip() As String
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property

        Public Property Zip4() As String
            Get
                Return Me.zip4Field
            End Get
            Set
                Me.zip4Field = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed completion data for the asynchronous subscription check, wrapping the raw result array
    ''' together with the standard error, cancelled and userState values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HasValidSubscriptionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' The raw result array from the SOAP call. Element 0 holds the return value when the call
        ''' succeeded.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only the client's callbacks create instances. The base class stores the
        ''' error, the cancelled flag and userState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SubscriptionStatus
            Get
                ' Throws before the array is touched: a TargetInvocationException wrapping Error
                ' if the call failed, or an InvalidOperationException if it was cancelled.
                ' Handlers should check Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SubscriptionStatus)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Typed completion data for the check that also takes a business id, built the same way as the
    ''' plain subscription check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HasValidSubscriptionAndBusinessIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SubscriptionStatus
            Get
                ' Guards the read, so a failed or cancelled call never reaches the cast below.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SubscriptionStatus)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Typed completion data for the key check that takes two integers, a product and a key.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HasValidSubscriptionKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns the same status type as the blocking HasValidSubscriptionKey, read from element
        ''' 0.
        ''' </summary>
        Public ReadOnly Property Result() As SubscriptionStatus
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SubscriptionStatus)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Typed completion data for registration. Result yields the WebRequestStatus the service sent
    ''' back.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegisterApplicationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As WebRequestStatus
            Get
                ' Throws on error or cancellation before the cast, just like the other Result
                ' getters.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WebRequestStatus)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Typed completion data for GetSubscriptions, exposing the untyped array the service returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSubscriptionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Object()
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing first element casts to Nothing, so callers must handle an absent list
                ' as well as an empty one.
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class

End Namespace
