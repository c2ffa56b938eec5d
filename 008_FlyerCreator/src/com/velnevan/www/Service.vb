' Wraps five remote SOAP operations in a SoapHttpClientProtocol proxy: three SelectRegistrationNo
' overloads, UnRegister and PluginRegCheck. Each operation has a blocking call, which returns
' element 0 of the reply as a String, and a pair of Async overloads that lazily create a
' completion callback and call InvokeAsync. On completion, that callback copies
' InvokeCompletedEventArgs into a typed EventArgs and raises the matching event. The constructor
' and the shadowed Url and UseDefaultCredentials properties share one flag, so default credentials
' switched on for a localhost endpoint are dropped again only if the caller never set them.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.velnevan.www
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://www.flyerservice.example/flyers/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class Service
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion callback for SelectRegistrationNoAsync; stays Nothing until the first async call,
    ''' then one delegate is reused for every later call on this instance. The next four fields
    ''' follow the same rule for their operations.
    ''' </summary>
    Private SelectRegistrationNoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SelectRegistrationNo1OperationCompleted As System.Threading.SendOrPostCallback
    
    Private SelectRegistrationNo2OperationCompleted As System.Threading.SendOrPostCallback
    
    Private UnRegisterOperationCompleted As System.Threading.SendOrPostCallback
    
    Private PluginRegCheckOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True once the caller has assigned UseDefaultCredentials, or when the URL configured at
    ''' construction was not a local one; while it is False, switching to a non-local Url turns
    ''' default credentials back off.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    Public Sub New()
        MyBase.New
        ' Assigns through the shadowed Url setter rather than MyBase, so its local-to-remote
        ' credential check also runs here.
        Me.Url = My.MySettings.Default.Easy_Flyer_Creator_com_velnevan_www_Service
        ' A URL counts as local only when its host is localhost and its port is 1024 or higher;
        ' such an endpoint gets default credentials automatically.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            Me.UseDefaultCredentials = true
            ' Must follow the assignment above, because the shadowed UseDefaultCredentials setter
            ' has just set the flag to True; resetting it marks the credentials as automatic, not
            ' chosen by the caller.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' For a non-local endpoint, later Url changes never touch the credentials.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows the base Url so that moving off a local endpoint can undo the automatic credentials
    ''' from the constructor.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three must hold: the current URL is local, nobody set credentials explicitly,
            ' and the new URL is not local. Example: going from localhost port 8080 to a remote
            ' host clears them, while going from localhost 8080 to localhost 9090 leaves them on.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property directly so the flag stays False and a later switch
                ' back and forth is still tracked as automatic.
                MyBase.UseDefaultCredentials = false
            End If
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Any assignment through this property, even False, marks the credentials as chosen by the
    ''' caller, so the Url setter never changes them afterwards.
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
    
    Public Event SelectRegistrationNoCompleted As SelectRegistrationNoCompletedEventHandler
    
    Public Event SelectRegistrationNo1Completed As SelectRegistrationNo1CompletedEventHandler
    
    Public Event SelectRegistrationNo2Completed As SelectRegistrationNo2CompletedEventHandler
    
    Public Event UnRegisterCompleted As UnRegisterCompletedEventHandler
    
    Public Event PluginRegCheckCompleted As PluginRegCheckCompletedEventHandler
    
    ''' <summary>
    ''' Blocking call for the message named SelectRegistrationNo, sent with the OldRegModel SOAP
    ''' action and element names; a SOAP fault or transport error comes back as an exception from
    ''' Invoke rather than as a return value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.flyerservice.example/flyers/OldRegModel", RequestElementName:="OldRegModel", RequestNamespace:="http://www.flyerservice.example/flyers/", ResponseElementName:="OldRegModelResponse", ResponseNamespace:="http://www.flyerservice.example/flyers/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SelectRegistrationNo(ByVal LicenseNo As String, ByVal SerialNo As String, ByVal HDDSerialNo As String, ByVal ComputerName As String, ByVal OS As String) As <System.Xml.Serialization.XmlElementAttribute("OldRegModelResult")> String
        ' Invoke serializes the array by position, so the order here must match the parameter
        ' order declared on this method.
        Dim results() As Object = Me.Invoke("SelectRegistrationNo", New Object() {LicenseNo, SerialNo, HDDSerialNo, ComputerName, OS})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as user state, so the completion event cannot tell
    ''' overlapping calls of this operation apart.
    ''' </summary>
    Public Overloads Sub SelectRegistrationNoAsync(ByVal LicenseNo As String, ByVal SerialNo As String, ByVal HDDSerialNo As String, ByVal ComputerName As String, ByVal OS As String)
        Me.SelectRegistrationNoAsync(LicenseNo, SerialNo, HDDSerialNo, ComputerName, OS, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the call without blocking; the result arrives only through the
    ''' SelectRegistrationNoCompleted event.
    ''' </summary>
    Public Overloads Sub SelectRegistrationNoAsync(ByVal LicenseNo As String, ByVal SerialNo As String, ByVal HDDSerialNo As String, ByVal ComputerName As String, ByVal OS As String, ByVal userState As Object)
        If (Me.SelectRegistrationNoOperationCompleted Is Nothing) Then
            Me.SelectRegistrationNoOperationCompleted = AddressOf Me.OnSelectRegistrationNoOperationCompleted
        End If
        ' InvokeAsync posts the completion through the synchronization context captured at this
        ' call, so in a Windows Forms app the handler runs on the calling UI thread.
        Me.InvokeAsync("SelectRegistrationNo", New Object() {LicenseNo, SerialNo, HDDSerialNo, ComputerName, OS}, Me.SelectRegistrationNoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the async call finishes, whether it succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub OnSelectRegistrationNoOperationCompleted(ByVal arg As Object)
        ' SelectRegistrationNoCompletedEvent is the hidden backing field VB creates for the event;
        ' with no subscribers the result is discarded without building event args.
        If (Not (Me.SelectRegistrationNoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The error and cancel state travel inside the event args instead of being thrown
            ' here; the handler sees a failure only when it reads Result.
            RaiseEvent SelectRegistrationNoCompleted(Me, New SelectRegistrationNoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same .NET name as the method above, but MessageName SelectRegistrationNo1 gives this
    ''' overload its own message name for Invoke. It uses the NewRegModel SOAP action and adds
    ''' OSType.
    ''' </summary>
    <System.Web.Services.WebMethodAttribute(MessageName:="SelectRegistrationNo1"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.flyerservice.example/flyers/NewRegModel", RequestElementName:="NewRegModel", RequestNamespace:="http://www.flyerservice.example/flyers/", ResponseElementName:="NewRegModelResponse", ResponseNamespace:="http://www.flyerservice.example/flyers/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SelectRegistrationNo(ByVal LicenseNo As String, ByVal SerialNo As String, ByVal HDDSerialNo As String, ByVal ComputerName As String, ByVal OS As String, ByVal OSType As String) As <System.Xml.Serialization.XmlElementAttribute("NewRegModelResult")> String
        ' Six arguments in declared order; the message name must match the MessageName attribute
        ' above, or the proxy cannot find the method.
        Dim results() As Object = Me.Invoke("SelectRegistrationNo1", New Object() {LicenseNo, SerialNo, HDDSerialNo, ComputerName, OS, OSType})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub SelectRegistrationNo1Async(ByVal LicenseNo As String, ByVal SerialNo As String, ByVal HDDSerialNo As String, ByVal ComputerName As String, ByVal OS As String, ByVal OSType As String)
        Me.SelectRegistrationNo1Async(LicenseNo, SerialNo, HDDSerialNo, ComputerName, OS, OSType, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy-callback pattern as SelectRegistrationNoAsync, raising
    ''' SelectRegistrationNo1Completed instead.
    ''' </summary>
    Public Overloads Sub SelectRegistrationNo1Async(ByVal LicenseNo As String, ByVal SerialNo As String, ByVal HDDSerialNo As String, ByVal ComputerName As String, ByVal OS As String, ByVal OSType As String, ByVal userState As Object)
        If (Me.SelectRegistrationNo1OperationCompleted Is Nothing) Then
            Me.SelectRegistrationNo1OperationCompleted = AddressOf Me.OnSelectRegistrationNo1OperationCompleted
        End If
        Me.InvokeAsync("SelectRegistrationNo1", New Object() {LicenseNo, SerialNo, HDDSerialNo, ComputerName, OS, OSType}, Me.SelectRegistrationNo1OperationCompleted, userState)
    End Sub
    
    Private Sub OnSelectRegistrationNo1OperationCompleted(ByVal arg As Object)
        If (Not (Me.SelectRegistrationNo1CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent SelectRegistrationNo1Completed(Me, New SelectRegistrationNo1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Third overload, with message name SelectRegistrationNo2, sent under the RegModelForefc30
    ''' SOAP action; it adds the user's name, email, company, postal address and phone to the
    ''' machine fields.
    ''' </summary>
    <System.Web.Services.WebMethodAttribute(MessageName:="SelectRegistrationNo2"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.flyerservice.example/flyers/RegModelForefc30", RequestElementName:="RegModelForefc30", RequestNamespace:="http://www.flyerservice.example/flyers/", ResponseElementName:="RegModelForefc30Response", ResponseNamespace:="http://www.flyerservice.example/flyers/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SelectRegistrationNo(ByVal LicenseNo As String, ByVal SerialNo As String, ByVal HDDSerialNo As String, ByVal ComputerName As String, ByVal OS As String, ByVal OSType As String, ByVal FirstName As String, ByVal LastName As String, ByVal eMail As String, ByVal CompanyName As String, ByVal Address As String, ByVal City As String, ByVal State As String, ByVal Zip As String, ByVal Country As String, ByVal Phone As String) As <System.Xml.Serialization.XmlElementAttribute("RegModelForefc30Result")> String
        ' Sixteen positional arguments; inserting or reordering a parameter without changing this
        ' array would send values under the wrong element names.
        Dim results() As Object = Me.Invoke("SelectRegistrationNo2", New Object() {LicenseNo, SerialNo, HDDSerialNo, ComputerName, OS, OSType, FirstName, LastName, eMail, CompanyName, Address, City, State, Zip, Country, Phone})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub SelectRegistrationNo2Async(ByVal LicenseNo As String, ByVal SerialNo As String, ByVal HDDSerialNo As String, ByVal ComputerName As String, ByVal OS As String, ByVal OSType As String, ByVal FirstName As String, ByVal LastName As String, ByVal eMail As String, ByVal CompanyName As String, ByVal Address As String, ByVal City As String, ByVal State As String, ByVal Zip As String, ByVal Country As String, ByVal Phone As String)
        Me.SelectRegistrationNo2Async(LicenseNo, SerialNo, HDDSerialNo, ComputerName, OS, OSType, FirstName, LastName, eMail, CompanyName, Address, City, State, Zip, Country, Phone, Nothing)
    End Sub
    
    ''' <summary>
    ''' Async form of the sixteen-argument overload; the result is reported through
    ''' SelectRegistrationNo2Completed.
    ''' </summary>
    Public Overloads Sub SelectRegistrationNo2Async(ByVal LicenseNo As String, ByVal SerialNo As String, ByVal HDDSerialNo As String, ByVal ComputerName As String, ByVal OS As String, ByVal OSType As String, ByVal FirstName As String, ByVal LastName As String, ByVal eMail As String, ByVal CompanyName As String, ByVal Address As String, ByVal City As String, ByVal State As String, ByVal Zip As String, ByVal Country As String, ByVal Phone As String, ByVal userState As Object)
        If (Me.SelectRegistrationNo2OperationCompleted Is Nothing) Then
            Me.SelectRegistrationNo2OperationCompleted = AddressOf Me.OnSelectRegistrationNo2OperationCompleted
        End If
        Me.InvokeAsync("SelectRegistrationNo2", New Object() {LicenseNo, SerialNo, HDDSerialNo, ComputerName, OS, OSType, FirstName, LastName, eMail, CompanyName, Address, City, State, Zip, Country, Phone}, Me.SelectRegistrationNo2OperationCompleted, userState)
    End Sub
    
    Private Sub OnSelectRegistrationNo2OperationCompleted(ByVal arg As Object)
        If (Not (Me.SelectRegistrationNo2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent SelectRegistrationNo2Completed(Me, New SelectRegistrationNo2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends only the serial number and returns the service's reply string unchanged; callers must
    ''' interpret its content themselves.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.flyerservice.example/flyers/UnRegister", RequestNamespace:="http://www.flyerservice.example/flyers/", ResponseNamespace:="http://www.flyerservice.example/flyers/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UnRegister(ByVal SerialNo As String) As String
        Dim results() As Object = Me.Invoke("UnRegister", New Object() {SerialNo})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub UnRegisterAsync(ByVal SerialNo As String)
        Me.UnRegisterAsync(SerialNo, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy-callback pattern; the result is reported through UnRegisterCompleted.
    ''' </summary>
    Public Overloads Sub UnRegisterAsync(ByVal SerialNo As String, ByVal userState As Object)
        If (Me.UnRegisterOperationCompleted Is Nothing) Then
            Me.UnRegisterOperationCompleted = AddressOf Me.OnUnRegisterOperationCompleted
        End If
        Me.InvokeAsync("UnRegister", New Object() {SerialNo}, Me.UnRegisterOperationCompleted, userState)
    End Sub
    
    Private Sub OnUnRegisterOperationCompleted(ByVal arg As Object)
        If (Not (Me.UnRegisterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UnRegisterCompleted(Me, New UnRegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' ItemCode is sent as an integer element alongside the serial number; the reply is returned as
    ''' the raw string from the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.flyerservice.example/flyers/PluginRegCheck", RequestNamespace:="http://www.flyerservice.example/flyers/", ResponseNamespace:="http://www.flyerservice.example/flyers/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function PluginRegCheck(ByVal SerialNo As String, ByVal ItemCode As Integer) As String
        Dim results() As Object = Me.Invoke("PluginRegCheck", New Object() {SerialNo, ItemCode})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub PluginRegCheckAsync(ByVal SerialNo As String, ByVal ItemCode As Integer)
        Me.PluginRegCheckAsync(SerialNo, ItemCode, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy-callback pattern; the result is reported through PluginRegCheckCompleted.
    ''' </summary>
    Public Overloads Sub PluginRegCheckAsync(ByVal SerialNo As String, ByVal ItemCode As Integer, ByVal userState As Object)
        If (Me.PluginRegCheckOperationCompleted Is Nothing) Then
            Me.PluginRegCheckOperationCompleted = AddressOf Me.OnPluginRegCheckOperationCompleted
        End If
        Me.InvokeAsync("PluginRegCheck", New Object() {SerialNo, ItemCode}, Me.PluginRegCheckOperationCompleted, userState)
    End Sub
    
    Private Sub OnPluginRegCheckOperationCompleted(ByVal arg As Object)
        If (Not (Me.PluginRegCheckCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent PluginRegCheckCompleted(Me, New PluginRegCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Cancels the pending async call started with this same userState object, so calls made
    ''' through the overloads that pass Nothing cannot be singled out here.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Decides whether an endpoint counts as local for the credential logic in the constructor and
    ''' the Url setter.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Nothing or String.Empty (compared by reference) returns False before parsing, so an
        ' unset URL never counts as local.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' A relative or malformed URL throws UriFormatException here, which surfaces from the
        ' constructor or from the Url setter.
        Dim wsUri As System.Uri = New System.Uri(url)
        ' Example: localhost on port 80 returns False because the port is below 1024, while
        ' LOCALHOST on port 8080 returns True because the host compare ignores case.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

''' <summary>
''' Handler signature for SelectRegistrationNoCompleted; the other four delegates below differ only
''' in their event-args type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub SelectRegistrationNoCompletedEventHandler(ByVal sender As Object, ByVal e As SelectRegistrationNoCompletedEventArgs)

''' <summary>
''' Event args for the first operation; they keep the raw results array and expose element 0 as a
''' String only once no error or cancellation is pending.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class SelectRegistrationNoCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Array from InvokeCompletedEventArgs.Results; element 0 holds the operation's return value.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Throws a TargetInvocationException wrapping Error if the call failed, or an
            ' InvalidOperationException if it was cancelled, so handlers should check Error and
            ' Cancelled before reading Result.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub SelectRegistrationNo1CompletedEventHandler(ByVal sender As Object, ByVal e As SelectRegistrationNo1CompletedEventArgs)

''' <summary>
''' Same shape as SelectRegistrationNoCompletedEventArgs, used for the six-argument overload's
''' completion.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class SelectRegistrationNo1CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Rethrows a stored failure or cancellation before the cast, exactly as in the first
            ' event-args class.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub SelectRegistrationNo2CompletedEventHandler(ByVal sender As Object, ByVal e As SelectRegistrationNo2CompletedEventArgs)

''' <summary>
''' Carries the completion of the sixteen-argument overload in the same way.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class SelectRegistrationNo2CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub UnRegisterCompletedEventHandler(ByVal sender As Object, ByVal e As UnRegisterCompletedEventArgs)

''' <summary>
''' Carries the UnRegister completion; Result holds the reply string.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UnRegisterCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub PluginRegCheckCompletedEventHandler(ByVal sender As Object, ByVal e As PluginRegCheckCompletedEventArgs)

''' <summary>
''' Carries the PluginRegCheck completion; Result holds the reply string for the serial number and
''' item code sent.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PluginRegCheckCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Reading Result after a failed or cancelled call throws here instead of returning
            ' Nothing.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class
End Namespace
