' Calls a remote SOAP service over HTTP and hands its answers back as strings or CompositeType
' objects. Each operation has a blocking method that passes its arguments to the base Invoke and
' casts the first result element. Each also has Async overloads that start the call with
' InvokeAsync and a lazily stored SendOrPostCallback. That callback wraps the base
' InvokeCompletedEventArgs in a typed args class and raises the matching Completed event when a
' handler is attached. The endpoint comes from application settings at construction, and a flag
' records whether default credentials were chosen by the caller or switched on automatically for a
' local endpoint.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ControlgFruit

    ''' <summary>
    ''' All transport, serialization and pending-call tracking come from SoapHttpClientProtocol;
    ''' this class only maps each operation name and its ordered argument list onto Invoke or
    ''' InvokeAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IsrvControlgFruit", [Namespace]:="http://tempuri.org/")>  _
    Public Class srvControlgFruit
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' These five callback fields start as Nothing and are filled on the first Async call of
        ''' their operation, then reused, so each proxy instance creates each delegate at most once.
        ''' </summary>
        Private GetDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPermisosOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DescarregaActualizOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDataUsingDataContractOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSoporteOperadoresOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' After construction this is False only when the constructor found a local endpoint and
        ''' the caller has not assigned UseDefaultCredentials since; nothing sets it back to False
        ''' later, and the Url setter reads it before clearing credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The address is read from the ConectorZ_ControlgFruit_srvControlgFruit setting, so
            ' every new instance follows that setting until Url is reassigned.
            Me.Url = My.MySettings.Default.ConectorZ_ControlgFruit_srvControlgFruit
            ' Local means host localhost with port 1024 or above: a Url on localhost port 8080
            ' takes this branch, while localhost on the default http port 80 does not.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Order matters: the shadowing UseDefaultCredentials setter on the previous line
                ' has just set the flag to True, and resetting it marks the credentials as
                ' automatic, so a later move off localhost may turn them off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local start the flag is True from here on, so the Url setter never
                ' clears UseDefaultCredentials for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that default credentials switched on automatically for a local
        ''' endpoint are switched off before the address moves elsewhere.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: old address local, credentials not chosen by the
                ' caller, new address not local. Example: built on localhost port 8080, then given
                ' a remote host, UseDefaultCredentials becomes False; if the caller had assigned
                ' UseDefaultCredentials in between, it is kept.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' MyBase is used on purpose: going through Me.UseDefaultCredentials would set
                    ' the explicit flag to True.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that the caller chose the value, which stops
        ''' the Url setter from overriding it.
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
        ''' Each Completed event is raised from its On...OperationCompleted callback when the Async
        ''' call ends, whether it succeeded, failed or was cancelled; handlers read the outcome from
        ''' the args.
        ''' </summary>
        Public Event GetDataCompleted As GetDataCompletedEventHandler
        
        Public Event GetPermisosCompleted As GetPermisosCompletedEventHandler
        
        Public Event DescarregaActualizCompleted As DescarregaActualizCompletedEventHandler
        
        Public Event GetDataUsingDataContractCompleted As GetDataUsingDataContractCompletedEventHandler
        
        Public Event GetSoporteOperadoresCompleted As GetSoporteOperadoresCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call: Invoke sends value and valueSpecified as a wrapped request and returns
        ''' the response parts, with the return element at index 0. valueSpecified is XmlIgnore and
        ''' follows the XmlSerializer Specified pattern, so passing False leaves value out of the
        ''' request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsrvControlgFruit/GetData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetData(ByVal value As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal valueSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("GetData", New Object() {value, valueSpecified})
            ' A nil return element comes back as Nothing, which CType passes through unchanged.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState, so the completion args report UserState as Nothing.
        ''' </summary>
        Public Overloads Sub GetDataAsync(ByVal value As Integer, ByVal valueSpecified As Boolean)
            Me.GetDataAsync(value, valueSpecified, Nothing)
        End Sub
        
        Public Overloads Sub GetDataAsync(ByVal value As Integer, ByVal valueSpecified As Boolean, ByVal userState As Object)
            If (Me.GetDataOperationCompleted Is Nothing) Then
                Me.GetDataOperationCompleted = AddressOf Me.OnGetDataOperationCompleted
            End If
            ' Returns at once; the outcome arrives later through OnGetDataOperationCompleted,
            ' which the base class calls with an InvokeCompletedEventArgs.
            Me.InvokeAsync("GetData", New Object() {value, valueSpecified}, Me.GetDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When no handler is attached, the outcome, including any error, goes no further than this
        ''' method.
        ''' </summary>
        Private Sub OnGetDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the typed args so a
                ' handler can read Result without casting.
                RaiseEvent GetDataCompleted(Me, New GetDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as GetData; because of IsNullable, a Nothing value is sent as a nil element
        ''' rather than omitted.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsrvControlgFruit/GetPermisos", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPermisos(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal value As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("GetPermisos", New Object() {value})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetPermisosAsync(ByVal value As String)
            Me.GetPermisosAsync(value, Nothing)
        End Sub
        
        Public Overloads Sub GetPermisosAsync(ByVal value As String, ByVal userState As Object)
            If (Me.GetPermisosOperationCompleted Is Nothing) Then
                Me.GetPermisosOperationCompleted = AddressOf Me.OnGetPermisosOperationCompleted
            End If
            ' The callback is created once and shared by every GetPermisos call on this instance.
            Me.InvokeAsync("GetPermisos", New Object() {value}, Me.GetPermisosOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPermisosOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPermisosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPermisosCompleted(Me, New GetPermisosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Invoke matches array elements to parameters by position, so DadesCli must come before
        ''' NomPrograma here and in the Async overloads.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsrvControlgFruit/DescarregaActualiz", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DescarregaActualiz(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal DadesCli As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal NomPrograma As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("DescarregaActualiz", New Object() {DadesCli, NomPrograma})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub DescarregaActualizAsync(ByVal DadesCli As String, ByVal NomPrograma As String)
            Me.DescarregaActualizAsync(DadesCli, NomPrograma, Nothing)
        End Sub
        
        Public Overloads Sub DescarregaActualizAsync(ByVal DadesCli As String, ByVal NomPrograma As String, ByVal userState As Object)
            If (Me.DescarregaActualizOperationCompleted Is Nothing) Then
                Me.DescarregaActualizOperationCompleted = AddressOf Me.OnDescarregaActualizOperationCompleted
            End If
            ' Same argument order as the blocking call; the result reaches
            ' DescarregaActualizCompleted through OnDescarregaActualizOperationCompleted.
            Me.InvokeAsync("DescarregaActualiz", New Object() {DadesCli, NomPrograma}, Me.DescarregaActualizOperationCompleted, userState)
        End Sub
        
        Private Sub OnDescarregaActualizOperationCompleted(ByVal arg As Object)
            If (Not (Me.DescarregaActualizCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DescarregaActualizCompleted(Me, New DescarregaActualizCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends and receives a CompositeType, serialized in the namespace set by that class's
        ''' XmlType attribute; a Nothing composite goes out as a nil element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsrvControlgFruit/GetDataUsingDataContract", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDataUsingDataContract(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal composite As CompositeType) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> CompositeType
            Dim results() As Object = Me.Invoke("GetDataUsingDataContract", New Object() {composite})
            ' Index 0 holds the deserialized CompositeType, or Nothing for a nil response element.
            Return CType(results(0),CompositeType)
        End Function
        
        Public Overloads Sub GetDataUsingDataContractAsync(ByVal composite As CompositeType)
            Me.GetDataUsingDataContractAsync(composite, Nothing)
        End Sub
        
        Public Overloads Sub GetDataUsingDataContractAsync(ByVal composite As CompositeType, ByVal userState As Object)
            If (Me.GetDataUsingDataContractOperationCompleted Is Nothing) Then
                Me.GetDataUsingDataContractOperationCompleted = AddressOf Me.OnGetDataUsingDataContractOperationCompleted
            End If
            Me.InvokeAsync("GetDataUsingDataContract", New Object() {composite}, Me.GetDataUsingDataContractOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDataUsingDataContractOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDataUsingDataContractCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDataUsingDataContractCompleted(Me, New GetDataUsingDataContractCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation takes no parameters, so a zero-length Object array is passed as the
        ''' argument list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsrvControlgFruit/GetSoporteOperadores", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSoporteOperadores() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("GetSoporteOperadores", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetSoporteOperadoresAsync()
            Me.GetSoporteOperadoresAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetSoporteOperadoresAsync(ByVal userState As Object)
            If (Me.GetSoporteOperadoresOperationCompleted Is Nothing) Then
                Me.GetSoporteOperadoresOperationCompleted = AddressOf Me.OnGetSoporteOperadoresOperationCompleted
            End If
            ' Uses the same empty argument array as the blocking call.
            Me.InvokeAsync("GetSoporteOperadores", New Object(-1) {}, Me.GetSoporteOperadoresOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSoporteOperadoresOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSoporteOperadoresCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSoporteOperadoresCompleted(Me, New GetSoporteOperadoresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which matches the pending call by userState; that call must
        ''' have been started with the same userState, and its Completed event then reports
        ''' Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed address, and that
            ' exception propagates out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port is the explicit port, or the scheme default when none is given (80 for http,
            ' 443 for https), so an address with no port is never counted as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Data contract exchanged by GetDataUsingDataContract; the XmlSerializer writes its public
    ''' properties as elements in the namespace named by XmlType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5494"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/")>  _
    Public Class CompositeType
        
        Private boolValueField As Boolean
        
        ''' <summary>
        ''' Paired with boolValueField: BoolValue is serialized only when BoolValueSpecified is
        ''' True, so setting BoolValue alone sends no BoolValue element.
        ''' </summary>
        Private boolValueFieldSpecified As Boolean
        
        Private stringValueField As String
        
        Public Property BoolValue() As Boolean
            Get
                Return Me.boolValueField
            End Get
            Set
                Me.boolValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; it only steers whether BoolValue is
        ''' written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BoolValueSpecified() As Boolean
            Get
                Return Me.boolValueFieldSpecified
            End Get
            Set
                Me.boolValueFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable makes a Nothing StringValue appear as a nil element instead of being left
        ''' out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property StringValue() As String
            Get
                Return Me.stringValueField
            End Get
            Set
                Me.stringValueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the results array handed over by OnGetDataOperationCompleted, together with the base
    ''' class error, cancellation and user state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' RaiseExceptionIfNecessary throws TargetInvocationException wrapping Error when
                ' the call failed, or InvalidOperationException when it was cancelled, so Result
                ' can only be read after success.
                Me.RaiseExceptionIfNecessary
                ' Index 0 is the return element, just as in the blocking GetData.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as GetDataCompletedEventArgs; it is built only by
    ''' OnGetPermisosOperationCompleted, since the constructor is Friend.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPermisosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result after a failed or cancelled call throws instead of returning
                ' Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the DescarregaActualiz outcome; Result throws on error or cancellation and otherwise
    ''' returns the string at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DescarregaActualizCompletedEventArgs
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
    
    ''' <summary>
    ''' Carries the GetDataUsingDataContract outcome as a CompositeType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDataUsingDataContractCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CompositeType
            Get
                ' Same guard as the other args classes: error or cancellation throws before the
                ' cast is tried.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CompositeType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the GetSoporteOperadores outcome; Result throws on error or cancellation and
    ''' otherwise returns the string at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSoporteOperadoresCompletedEventArgs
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
    
    ''' <summary>
    ''' Handler signatures for the Completed events; sender is the proxy instance whose Async call
    ''' finished, and e carries its typed outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub GetDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetDataCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub GetPermisosCompletedEventHandler(ByVal sender As Object, ByVal e As GetPermisosCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub DescarregaActualizCompletedEventHandler(ByVal sender As Object, ByVal e As DescarregaActualizCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub GetDataUsingDataContractCompletedEventHandler(ByVal sender As Object, ByVal e As GetDataUsingDataContractCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub GetSoporteOperadoresCompletedEventHandler(ByVal sender As Object, ByVal e As GetSoporteOperadoresCompletedEventArgs)
    
End Namespace
