' Client for one SOAP web service that exposes five operations. Each operation can be called in
' two ways. The blocking call sends the request object through Invoke and casts the first returned
' value to the response class. The non-blocking call starts InvokeAsync with a cached callback,
' then wraps the completion data in a typed event-args object and raises the matching Completed
' event. The plain classes below are the XML-serialized request and response bodies. The shadowed
' Url and UseDefaultCredentials members share one flag, so the credential choice made for a
' localhost address is dropped only if the caller never set it.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace aqtservice
    
    ''' <summary>
    ''' Binding name and namespace must match what the service publishes, or the SOAP messages built
    ''' for every operation below will not be recognised by the server. DebuggerStepThrough makes
    ''' the debugger step over these members instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="aqtservSoap", [Namespace]:="http://www.dbbrowser.example/")>  _
    Public Class aqtserv
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One cached callback per operation. Each is created on the first async call of its
        ''' operation and reused by every later call of it.
        ''' </summary>
        Private checkCurrentVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ActivateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeActivateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private uqtlicOperationCompleted As System.Threading.SendOrPostCallback
        
        Private aqtuseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when UseDefaultCredentials reflects a choice the caller made, or when the
        ''' constructor saw a non-local address. False only when the constructor turned default
        ''' credentials on by itself for a localhost address, which is the one case the Url setter
        ''' may undo.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter below, not straight to the base property.
            Me.Url = "http://service.dbbrowser.example/aqtserv/aqtservice.asmx"
            ' The default address uses plain http with no port, so Uri reports port 80. That is
            ' below 1024, so the check is false and the Else branch runs.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowed setter used here also sets the flag to true, which is why the next
                ' line must come after it and put the flag back to false.
                Me.UseDefaultCredentials = true
                ' Marks the credential choice as automatic, so a later move to a non-local Url may
                ' clear it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Treats the credential setting as already chosen, so the Url setter never changes
                ' UseDefaultCredentials for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the address can also undo credentials that were
        ''' turned on automatically.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The first check reads the old base Url, so it must run before the new value is
                ' stored. Example: the old address is localhost on port 8080, the flag is false,
                ' and the new address is another host. All three tests pass and default
                ' credentials are switched off.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays false.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment by a caller counts as explicit, so later Url changes leave the caller's
        ''' value alone.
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
        ''' Raised once per finished async call of the matching operation. A call that finishes
        ''' while no handler is attached raises nothing, and its result is not kept.
        ''' </summary>
        Public Event checkCurrentVersionCompleted As checkCurrentVersionCompletedEventHandler
        
        Public Event ActivateCompleted As ActivateCompletedEventHandler
        
        Public Event DeActivateCompleted As DeActivateCompletedEventHandler
        
        Public Event uqtlicCompleted As uqtlicCompletedEventHandler
        
        Public Event aqtuseCompleted As aqtuseCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped binding: the request element is named after the method and
        ''' holds verin as its child. Invoke blocks until the reply arrives and throws on a SOAP
        ''' fault or transport error. results(0) holds the deserialized return value, and CType of
        ''' Nothing yields Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dbbrowser.example/checkCurrentVersion", RequestNamespace:="http://www.dbbrowser.example/", ResponseNamespace:="http://www.dbbrowser.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function checkCurrentVersion(ByVal verin As versionin) As versionout
            Dim results() As Object = Me.Invoke("checkCurrentVersion", New Object() {verin})
            Return CType(results(0),versionout)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, so handlers cannot tell apart calls made through this
        ''' overload.
        ''' </summary>
        Public Overloads Sub checkCurrentVersionAsync(ByVal verin As versionin)
            Me.checkCurrentVersionAsync(verin, Nothing)
        End Sub
        
        Public Overloads Sub checkCurrentVersionAsync(ByVal verin As versionin, ByVal userState As Object)
            ' Builds the delegate only once and reuses it, so repeated calls do not allocate a new
            ' callback each time.
            If (Me.checkCurrentVersionOperationCompleted Is Nothing) Then
                Me.checkCurrentVersionOperationCompleted = AddressOf Me.OncheckCurrentVersionOperationCompleted
            End If
            ' Returns at once. The callback later receives an InvokeCompletedEventArgs carrying
            ' the results, any error, the cancel flag and userState.
            Me.InvokeAsync("checkCurrentVersion", New Object() {verin}, Me.checkCurrentVersionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' checkCurrentVersionCompletedEvent is the hidden field Visual Basic declares for the
        ''' event. It is Nothing while no handler is attached, and in that case the outcome is
        ''' dropped without a cast or an event.
        ''' </summary>
        Private Sub OncheckCurrentVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.checkCurrentVersionCompletedEvent) Is Nothing) Then
                ' The argument is the InvokeCompletedEventArgs that InvokeAsync hands to its
                ' callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results are passed on unread, so an error or cancellation only surfaces when a
                ' handler reads Result.
                RaiseEvent checkCurrentVersionCompleted(Me, New checkCurrentVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an actin body and returns an actout. DeActivate uses the same two classes, so a
        ''' change to either class affects both operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dbbrowser.example/Activate", RequestNamespace:="http://www.dbbrowser.example/", ResponseNamespace:="http://www.dbbrowser.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Activate(ByVal datain As actin) As actout
            ' Same flow as checkCurrentVersion: a blocking round trip, with the single return
            ' value in results(0).
            Dim results() As Object = Me.Invoke("Activate", New Object() {datain})
            Return CType(results(0),actout)
        End Function
        
        ''' <summary>
        ''' Overload with no user state; forwards Nothing.
        ''' </summary>
        Public Overloads Sub ActivateAsync(ByVal datain As actin)
            Me.ActivateAsync(datain, Nothing)
        End Sub
        
        Public Overloads Sub ActivateAsync(ByVal datain As actin, ByVal userState As Object)
            ' Lazily creates and caches the Activate callback, so one delegate serves every async
            ' Activate call on this instance.
            If (Me.ActivateOperationCompleted Is Nothing) Then
                Me.ActivateOperationCompleted = AddressOf Me.OnActivateOperationCompleted
            End If
            Me.InvokeAsync("Activate", New Object() {datain}, Me.ActivateOperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateOperationCompleted(ByVal arg As Object)
            ' With no handler attached to ActivateCompleted, the reply of a finished call is
            ' discarded.
            If (Not (Me.ActivateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateCompleted(Me, New ActivateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the same actin type as Activate under a different SOAP action, and returns the
        ''' same actout type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dbbrowser.example/DeActivate", RequestNamespace:="http://www.dbbrowser.example/", ResponseNamespace:="http://www.dbbrowser.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeActivate(ByVal datain As actin) As actout
            ' Only the operation name passed to Invoke differs from Activate. It must match the
            ' method name for the wrapped request element.
            Dim results() As Object = Me.Invoke("DeActivate", New Object() {datain})
            Return CType(results(0),actout)
        End Function
        
        Public Overloads Sub DeActivateAsync(ByVal datain As actin)
            Me.DeActivateAsync(datain, Nothing)
        End Sub
        
        Public Overloads Sub DeActivateAsync(ByVal datain As actin, ByVal userState As Object)
            ' Cached separately from the Activate callback, so the two operations raise their own
            ' events.
            If (Me.DeActivateOperationCompleted Is Nothing) Then
                Me.DeActivateOperationCompleted = AddressOf Me.OnDeActivateOperationCompleted
            End If
            Me.InvokeAsync("DeActivate", New Object() {datain}, Me.DeActivateOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeActivateOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when no DeActivateCompleted handler is attached.
            If (Not (Me.DeActivateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeActivateCompleted(Me, New DeActivateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a uqtlicin body and returns a uqtlicout. Faults and transport errors surface as
        ''' exceptions from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dbbrowser.example/uqtlic", RequestNamespace:="http://www.dbbrowser.example/", ResponseNamespace:="http://www.dbbrowser.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function uqtlic(ByVal msgin As uqtlicin) As uqtlicout
            ' The blocking round trip returns one element, the deserialized uqtlicout.
            Dim results() As Object = Me.Invoke("uqtlic", New Object() {msgin})
            Return CType(results(0),uqtlicout)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub uqtlicAsync(ByVal msgin As uqtlicin)
            Me.uqtlicAsync(msgin, Nothing)
        End Sub
        
        Public Overloads Sub uqtlicAsync(ByVal msgin As uqtlicin, ByVal userState As Object)
            ' Created on first use and then reused for all async uqtlic calls.
            If (Me.uqtlicOperationCompleted Is Nothing) Then
                Me.uqtlicOperationCompleted = AddressOf Me.OnuqtlicOperationCompleted
            End If
            Me.InvokeAsync("uqtlic", New Object() {msgin}, Me.uqtlicOperationCompleted, userState)
        End Sub
        
        Private Sub OnuqtlicOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when uqtlicCompleted has no handlers.
            If (Not (Me.uqtlicCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent uqtlicCompleted(Me, New uqtlicCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an aqtusein body and returns an aqtuseout, using the same wrapped document/literal
        ''' form as the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dbbrowser.example/aqtuse", RequestNamespace:="http://www.dbbrowser.example/", ResponseNamespace:="http://www.dbbrowser.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function aqtuse(ByVal usein As aqtusein) As aqtuseout
            ' Blocks until the reply arrives. results(0) is the only value returned.
            Dim results() As Object = Me.Invoke("aqtuse", New Object() {usein})
            Return CType(results(0),aqtuseout)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub aqtuseAsync(ByVal usein As aqtusein)
            Me.aqtuseAsync(usein, Nothing)
        End Sub
        
        Public Overloads Sub aqtuseAsync(ByVal usein As aqtusein, ByVal userState As Object)
            ' Cached after the first async aqtuse call.
            If (Me.aqtuseOperationCompleted Is Nothing) Then
                Me.aqtuseOperationCompleted = AddressOf Me.OnaqtuseOperationCompleted
            End If
            Me.InvokeAsync("aqtuse", New Object() {usein}, Me.aqtuseOperationCompleted, userState)
        End Sub
        
        Private Sub OnaqtuseOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when aqtuseCompleted has no handlers.
            If (Not (Me.aqtuseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent aqtuseCompleted(Me, New aqtuseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes straight to the base class, which cancels the pending async call started with the
        ''' same userState object. That call's Completed event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns true only when the host is localhost (in any letter case) and the port is 1024
        ''' or higher. Example: localhost on port 8080 gives true, while localhost with no port
        ''' gives port 80 and therefore false. A Nothing url returns false without parsing. The Uri
        ''' constructor throws for a string it cannot parse as an absolute URI.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for checkCurrentVersion. XmlSerializer names each element after the public
    ''' property, so renaming a property changes what is sent on the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dbbrowser.example/")>  _
    Public Class versionin
        
        ''' <summary>
        ''' Each backing field is Nothing until set. XmlSerializer leaves out a Nothing string when
        ''' writing the request.
        ''' </summary>
        Private regkeyField As String
        
        Private userkeyField As String
        
        Private machinenameField As String
        
        Private aqtversionField As String
        
        Private regnameField As String
        
        Public Property regkey() As String
            Get
                Return Me.regkeyField
            End Get
            Set
                Me.regkeyField = value
            End Set
        End Property
        
        Public Property userkey() As String
            Get
                Return Me.userkeyField
            End Get
            Set
                Me.userkeyField = value
            End Set
        End Property
        
        Public Property machinename() As String
            Get
                Return Me.machinenameField
            End Get
            Set
                Me.machinenameField = value
            End Set
        End Property
        
        Public Property aqtversion() As String
            Get
                Return Me.aqtversionField
            End Get
            Set
                Me.aqtversionField = value
            End Set
        End Property
        
        Public Property regname() As String
            Get
                Return Me.regnameField
            End Get
            Set
                Me.regnameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body for aqtuse. A Boolean element missing from the reply leaves useok at False,
    ''' the same value as a refusal.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dbbrowser.example/")>  _
    Public Class aqtuseout
        
        ''' <summary>
        ''' Defaults to False, so an empty reply reads as not accepted.
        ''' </summary>
        Private useokField As Boolean
        
        ''' <summary>
        ''' Stays Nothing when the reply carries no error element.
        ''' </summary>
        Private error_textField As String
        
        Public Property useok() As Boolean
            Get
                Return Me.useokField
            End Get
            Set
                Me.useokField = value
            End Set
        End Property
        
        Public Property error_text() As String
            Get
                Return Me.error_textField
            End Get
            Set
                Me.error_textField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body for aqtuse. Element names come from the property names, so their spelling and
    ''' case must match what the service expects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dbbrowser.example/")>  _
    Public Class aqtusein
        
        ''' <summary>
        ''' All four fields are strings and start as Nothing. Unset values are left out of the
        ''' serialized request.
        ''' </summary>
        Private regkeyField As String
        
        Private userkeyField As String
        
        Private hashcodeField As String
        
        Private aqtverField As String
        
        Public Property regkey() As String
            Get
                Return Me.regkeyField
            End Get
            Set
                Me.regkeyField = value
            End Set
        End Property
        
        Public Property userkey() As String
            Get
                Return Me.userkeyField
            End Get
            Set
                Me.userkeyField = value
            End Set
        End Property
        
        Public Property hashcode() As String
            Get
                Return Me.hashcodeField
            End Get
            Set
                Me.hashcodeField = value
            End Set
        End Property
        
        Public Property aqtver() As String
            Get
                Return Me.aqtverField
            End Get
            Set
                Me.aqtverField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body for uqtlic. Integer elements missing from the reply leave their property at 0,
    ''' and missing Booleans leave theirs at False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dbbrowser.example/")>  _
    Public Class uqtlicout
        
        ''' <summary>
        ''' Plain Integer values, so a missing element cannot be told apart from an explicit 0.
        ''' </summary>
        Private maxusageField As Integer
        
        Private currusageField As Integer
        
        Private contactServerMinsField As Integer
        
        Private serverNoncontactWarningField As Integer
        
        Private serverNonContactLockoutField As Integer
        
        Private messageField As String
        
        Private lockedField As Boolean
        
        Private procokField As Boolean
        
        Private errmsgField As String
        
        Private hashcodeField As String
        
        Public Property maxusage() As Integer
            Get
                Return Me.maxusageField
            End Get
            Set
                Me.maxusageField = value
            End Set
        End Property
        
        Public Property currusage() As Integer
            Get
                Return Me.currusageField
            End Get
            Set
                Me.currusageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property name starts with a capital letter while its field does not. XML element
        ''' names are case-sensitive, and the serializer uses the property's spelling.
        ''' </summary>
        Public Property ContactServerMins() As Integer
            Get
                Return Me.contactServerMinsField
            End Get
            Set
                Me.contactServerMinsField = value
            End Set
        End Property
        
        Public Property ServerNoncontactWarning() As Integer
            Get
                Return Me.serverNoncontactWarningField
            End Get
            Set
                Me.serverNoncontactWarningField = value
            End Set
        End Property
        
        Public Property serverNonContactLockout() As Integer
            Get
                Return Me.serverNonContactLockoutField
            End Get
            Set
                Me.serverNonContactLockoutField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Capitalised the same way as ContactServerMins: the wire element follows the property
        ''' name, not the field name.
        ''' </summary>
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Both Booleans default to False when their elements are absent from the reply.
        ''' </summary>
        Public Property locked() As Boolean
            Get
                Return Me.lockedField
            End Get
            Set
                Me.lockedField = value
            End Set
        End Property
        
        Public Property procok() As Boolean
            Get
                Return Me.procokField
            End Get
            Set
                Me.procokField = value
            End Set
        End Property
        
        Public Property errmsg() As String
            Get
                Return Me.errmsgField
            End Get
            Set
                Me.errmsgField = value
            End Set
        End Property
        
        Public Property hashcode() As String
            Get
                Return Me.hashcodeField
            End Get
            Set
                Me.hashcodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body for uqtlic. It mixes an Integer, strings and one Object-typed value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dbbrowser.example/")>  _
    Public Class uqtlicin
        
        ''' <summary>
        ''' An Integer is always written, so an unset msgid goes out as 0.
        ''' </summary>
        Private msgidField As Integer
        
        Private licnameField As String
        
        Private lickeyField As String
        
        ''' <summary>
        ''' Typed as Object, so the runtime type of whatever is assigned decides how the value is
        ''' written, marked with an xsi:type attribute. A type the serializer was not told about
        ''' makes serialization fail.
        ''' </summary>
        Private usageSinceLastServerContactField As Object
        
        Private systemidField As String
        
        Private hashcodeField As String
        
        Public Property msgid() As Integer
            Get
                Return Me.msgidField
            End Get
            Set
                Me.msgidField = value
            End Set
        End Property
        
        Public Property licname() As String
            Get
                Return Me.licnameField
            End Get
            Set
                Me.licnameField = value
            End Set
        End Property
        
        Public Property lickey() As String
            Get
                Return Me.lickeyField
            End Get
            Set
                Me.lickeyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Capitalised unlike its field. The element name sent follows this property name.
        ''' </summary>
        Public Property UsageSinceLastServerContact() As Object
            Get
                Return Me.usageSinceLastServerContactField
            End Get
            Set
                Me.usageSinceLastServerContactField = value
            End Set
        End Property
        
        Public Property systemid() As String
            Get
                Return Me.systemidField
            End Get
            Set
                Me.systemidField = value
            End Set
        End Property
        
        Public Property hashcode() As String
            Get
                Return Me.hashcodeField
            End Get
            Set
                Me.hashcodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body shared by Activate and DeActivate. Adding or renaming a property changes how
    ''' replies to both operations are read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dbbrowser.example/")>  _
    Public Class actout
        
        Private activation_keyField As String
        
        ''' <summary>
        ''' Defaults to False when the reply has no such element.
        ''' </summary>
        Private activated_okField As Boolean
        
        Private response_textField As String
        
        Private aqtversionField As String
        
        Private error_textField As String
        
        Private response_commentsField As String
        
        Public Property activation_key() As String
            Get
                Return Me.activation_keyField
            End Get
            Set
                Me.activation_keyField = value
            End Set
        End Property
        
        Public Property activated_ok() As Boolean
            Get
                Return Me.activated_okField
            End Get
            Set
                Me.activated_okField = value
            End Set
        End Property
        
        Public Property response_text() As String
            Get
                Return Me.response_textField
            End Get
            Set
                Me.response_textField = value
            End Set
        End Property
        
        Public Property aqtversion() As String
            Get
                Return Me.aqtversionField
            End Get
            Set
                Me.aqtversionField = value
            End Set
        End Property
        
        Public Property error_text() As String
            Get
                Return Me.error_textField
            End Get
            Set
                Me.error_textField = value
            End Set
        End Property
        
        Public Property response_comments() As String
            Get
                Return Me.response_commentsField
            End Get
            Set
                Me.response_commentsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body shared by Activate and DeActivate. The strings left as Nothing are not sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dbbrowser.example/")>  _
    Public Class actin
        
        Private regnameField As String
        
        Private regkeyField As String
        
        Private windowsusernameField As String
        
        Private userkeyField As String
        
        Private machinenameField As String
        
        Private usernameField As String
        
        Private commentsField As String
        
        Private aqtversionField As String
        
        Private hashcodeField As String
        
        ''' <summary>
        ''' A free-form string: this class places no limit on its value.
        ''' </summary>
        Private activation_modeField As String
        
        Public Property regname() As String
            Get
                Return Me.regnameField
            End Get
            Set
                Me.regnameField = value
            End Set
        End Property
        
        Public Property regkey() As String
            Get
                Return Me.regkeyField
            End Get
            Set
                Me.regkeyField = value
            End Set
        End Property
        
        Public Property windowsusername() As String
            Get
                Return Me.windowsusernameField
            End Get
            Set
                Me.windowsusernameField = value
            End Set
        End Property
        
        Public Property userkey() As String
            Get
                Return Me.userkeyField
            End Get
            Set
                Me.userkeyField = value
            End Set
        End Property
        
        Public Property machinename() As String
            Get
                Return Me.machinenameField
            End Get
            Set
                Me.machinenameField = value
            End Set
        End Property
        
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        Public Property comments() As String
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
            End Set
        End Property
        
        Public Property aqtversion() As String
            Get
                Return Me.aqtversionField
            End Get
            Set
                Me.aqtversionField = value
            End Set
        End Property
        
        Public Property hashcode() As String
            Get
                Return Me.hashcodeField
            End Get
            Set
                Me.hashcodeField = value
            End Set
        End Property
        
        Public Property activation_mode() As String
            Get
                Return Me.activation_modeField
            End Get
            Set
                Me.activation_modeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body for checkCurrentVersion. Every member is a string and stays Nothing when its
    ''' element is missing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dbbrowser.example/")>  _
    Public Class versionout
        
        Private currentversionField As String
        
        Private response_textField As String
        
        Private regnameField As String
        
        Private error_textField As String
        
        Public Property currentversion() As String
            Get
                Return Me.currentversionField
            End Get
            Set
                Me.currentversionField = value
            End Set
        End Property
        
        Public Property response_text() As String
            Get
                Return Me.response_textField
            End Get
            Set
                Me.response_textField = value
            End Set
        End Property
        
        Public Property regname() As String
            Get
                Return Me.regnameField
            End Get
            Set
                Me.regnameField = value
            End Set
        End Property
        
        Public Property error_text() As String
            Get
                Return Me.error_textField
            End Get
            Set
                Me.error_textField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for checkCurrentVersionCompleted. It holds the raw results array until Result is
    ''' read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class checkCurrentVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results array as received from InvokeAsync. It may be Nothing when the call
        ''' failed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only this assembly creates these, from the completion handler above. The
        ''' array reference is stored as given.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As versionout
            Get
                ' Throws InvalidOperationException if the call was cancelled, or
                ' TargetInvocationException wrapping Error if it failed. This runs before the
                ' array is indexed, so a failed call cannot reach the cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),versionout)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for ActivateCompleted. Result is read from the stored array in the same way.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ActivateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As actout
            Get
                ' Cancellation or failure throws here instead of returning an actout.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),actout)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for DeActivateCompleted. It returns the same actout type as Activate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeActivateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As actout
            Get
                ' Reading Result after an error rethrows it, wrapped, before the cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),actout)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for uqtlicCompleted. Result exposes the uqtlicout reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class uqtlicCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As uqtlicout
            Get
                ' Throws on cancellation or error, so handlers should check Cancelled and Error
                ' before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),uqtlicout)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for aqtuseCompleted. Result exposes the aqtuseout reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class aqtuseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As aqtuseout
            Get
                ' The same guard as the other event data classes: a cancelled or failed call
                ' throws here instead of returning a value.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),aqtuseout)
            End Get
        End Property
    End Class
End Namespace
