Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace srvActivar
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="wsActivarSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class srvActivar
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            Me.Url = Global.apActivador.My.MySettings.Default.apActivador_srvActivar_srvActivar
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/bolLogin", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function bolLogin(ByVal dblClave As Double) As Boolean
            ' Invoke sends the request and blocks until the reply arrives. A SOAP fault or
            ' transport error is raised as an exception, so no Boolean comes back in that case.
            ' The reply's return value is always at index 0.
            Dim results() As Object = Me.Invoke("bolLogin", New Object() {dblClave})
            ' Option Strict is off, so CType converts the Object at run time. A Nothing entry
            ' becomes False, which a caller cannot tell apart from a refused key.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The action URI and both namespaces must match the service's binding exactly. The
        ''' Wrapped, Literal style puts each argument into an element named after its parameter, so
        ''' renaming a parameter here changes the request the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/strPedido", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function strPedido(ByVal strNumPedido As String, ByVal strLicencia As String, ByRef numCuenta As Integer, ByRef strActivas As String, ByVal strSerie As String) As String
            ' The array order must follow the service's parameter order. The ByRef values
            ' numCuenta and strActivas are sent with whatever the caller holds now, and are also
            ' read back from the reply.
            Dim results() As Object = Me.Invoke("strPedido", New Object() {strNumPedido, strLicencia, numCuenta, strActivas, strSerie})
            ' The reply puts the ByRef values after the return value, in signature order. For
            ' example, a reply of {r, 7, s} sets numCuenta to 7 and strActivas to s, and returns
            ' r.
            numCuenta = CType(results(1),Integer)
            strActivas = CType(results(2),String)
            ' The ByRef values are written before this return. A caller therefore sees them
            ' updated even if it ignores the returned String.
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/strActivar", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function strActivar(ByVal strNumPedido As String, ByVal strLicencia As String, ByVal strSerie As String, ByVal strVersion As String, ByRef strContraClave As String, ByRef strConstante1 As String, ByRef strConstante2 As String, ByVal strAplicacion As String) As String
            ' Eight values go out, and strContraClave, strConstante1 and strConstante2 travel in
            ' both directions. Their current values are sent, and they are replaced from the reply
            ' afterwards.
            Dim results() As Object = Me.Invoke("strActivar", New Object() {strNumPedido, strLicencia, strSerie, strVersion, strContraClave, strConstante1, strConstante2, strAplicacion})
            ' Indexes 1 to 3 follow the order of the three ByRef parameters in the signature.
            ' Swapping two of them in the signature without changing these lines would assign each
            ' reply value to the wrong variable.
            strContraClave = CType(results(1),String)
            strConstante1 = CType(results(2),String)
            strConstante2 = CType(results(3),String)
            ' Index 0 is the service's own return value. It is read after the ByRef updates, just
            ' as in strPedido.
            Return CType(results(0),String)
        End Function
    End Class
    
    ''' <summary>
    ''' Every getter calls RaiseExceptionIfNecessary before reading results. If the call failed,
    ''' this throws a TargetInvocationException wrapping Error. If it was cancelled, it throws an
    ''' InvalidOperationException. Read Error and Cancelled first to avoid these exceptions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class strActivarCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The indexes are fixed by the order the values are packed into the array. Index 0 is the
        ''' service's return value, and indexes 1 to 3 are the values after it. Reordering the array
        ''' or the getters mixes up the fields.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build these arguments with a results array of
        ''' the right length and order.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the exception, cancelled flag and user state.
            ' RaiseExceptionIfNecessary later uses them to decide whether a getter may read
            ' results.
            MyBase.New(exception, cancelled, userState)
            ' The array is kept as passed and never changed here. Each getter reads its entry
            ' again on every access.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing entry comes back as Nothing, because CType on a reference type does
                ' not throw here.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        ''' <summary>
        ''' This reads the value the service put in the strContraClave slot, at index 1 after the
        ''' return value.
        ''' </summary>
        Public ReadOnly Property strContraClave() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        ''' <summary>
        ''' This reads index 2, which holds the reply's strConstante1 value.
        ''' </summary>
        Public ReadOnly Property strConstante1() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        ''' <summary>
        ''' This reads index 3, the last of the three values after the return value.
        ''' </summary>
        Public ReadOnly Property strConstante2() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This handler signature pairs a sender with strPedidoCompletedEventArgs. A method attached to
    ''' it receives the completed strPedido reply, its error state or its cancellation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub strPedidoCompletedEventHandler(ByVal sender As Object, ByVal e As strPedidoCompletedEventArgs)
    
    ''' <summary>
    ''' The getters follow the layout of a strPedido reply. Index 0 is the returned String, index 1
    ''' is numCuenta and index 2 is strActivas.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class strPedidoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error and Cancelled can be read without an exception. The getters below throw
            ' whenever either one is set.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Each getter checks for failure or cancellation first. A failed call never yields
                ' a half-filled result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        ''' <summary>
        ''' With Option Strict off, a Nothing entry converts to 0. A non-numeric value makes CType
        ''' throw at run time.
        ''' </summary>
        Public ReadOnly Property numCuenta() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        ''' <summary>
        ''' This reads index 2, the updated strActivas value from the reply.
        ''' </summary>
        Public ReadOnly Property strActivas() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub strActivarCompletedEventHandler(ByVal sender As Object, ByVal e As strActivarCompletedEventArgs)
    
    ''' <summary>
    ''' This handler takes bolLoginCompletedEventArgs, whose only value is the Boolean reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub bolLoginCompletedEventHandler(ByVal sender As Object, ByVal e As bolLoginCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class bolLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This array holds one entry, the login reply at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' If results(0) is Nothing, CType returns False, so a missing value reads the same
                ' as a rejected login.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This handler takes cargaTBLCompletedEventArgs, which carries a single DataTable result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub cargaTBLCompletedEventHandler(ByVal sender As Object, ByVal e As cargaTBLCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cargaTBLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This array holds the table at index 0. Nothing is converted until Result is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                ' If results(0) is not a DataTable, CType throws an InvalidCastException rather
                ' than returning Nothing.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This handler takes runSQLCompletedEventArgs, which carries a single Integer result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub runSQLCompletedEventHandler(ByVal sender As Object, ByVal e As runSQLCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class runSQLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This array holds the Integer reply at index 0. The error and cancel checks in Result
        ''' guard every read of it.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' If results(0) is Nothing, CType returns 0, which reads the same as a command
                ' that returned zero.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
End Namespace
