Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEVRETIX
    
    ''' <summary>
    ''' XmlType matches members by name within the service's XML namespace, so the member names, not
    ''' their numeric order, must agree with what the service sends.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")>  _
    <System.SerializableAttribute()>  _
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Enum SubscriptionStatus
        
        Active
        
        Expired
        
        GraceExpired
        
        ''' <summary>
        ''' webVerifySubscription falls back to Invalid for failures and for any page answer it does
        ''' not recognise.
        ''' </summary>
        Invalid
        
        Used
        
        Unknown
        
        ''' <summary>
        ''' ActiveWarn is one of the three page answers webVerifySubscription maps, alongside Active
        ''' and Expired.
        ''' </summary>
        ActiveWarn
        
        InstallInactive
    End Enum
    
    ''' <summary>
    ''' ClientStatus has the same members as RegCommon.ClientStatus, but the two are separate types,
    ''' so code using one where the other is expected needs an explicit conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")>  _
    <System.SerializableAttribute()>  _
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Enum ClientStatus
        
        Demo
        
        Registered
        
        Incomplete
        
        Completed
    End Enum
    
    ''' <summary>
    ''' These delegates handle the completion events of the service calls. Each receives the sender
    ''' and that operation's completed-event arguments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub HasValidSubscriptionCompletedEventHandler(ByVal sender As Object, ByVal e As HasValidSubscriptionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub GetSubscriptionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetSubscriptionsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub HasValidSubscriptionKeyCompletedEventHandler(ByVal sender As Object, ByVal e As HasValidSubscriptionKeyCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub HasValidSubscriptionAndBusinessIDCompletedEventHandler(ByVal sender As Object, ByVal e As HasValidSubscriptionAndBusinessIDCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub RegisterApplicationCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterApplicationCompletedEventArgs)
End Namespace
