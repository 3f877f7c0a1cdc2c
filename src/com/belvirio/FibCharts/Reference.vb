' Describes the data exchanged with two SOAP web services and how their asynchronous calls report
' completion. FibChartsUser and EmailInfo are plain property bags that XmlSerializer reads and
' writes as XML under the namespaces set in their XmlType attributes. NewUserCompletedEventArgs
' and SendEmailCompletedEventArgs carry the outcome of an async call: the results array, any
' exception, a cancellation flag and the caller's user state. The two delegates give the
' signatures for handlers that receive those event args.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.belvirio.FibCharts
    
    ''' <summary>
    ''' XmlSerializer matches elements by this namespace, so a reply whose elements use a different
    ''' namespace would leave these properties unset instead of failing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belvirio.com/belvirio/jigarosoftware/FibCharts/")>  _
    Public Class FibChartsUser
        
        Private hDSNField As String
        
        Private pIDField As String
        
        Private versionField As String
        
        ''' <summary>
        ''' DaysLeft travels as text, so any arithmetic on it needs parsing first, and a non-numeric
        ''' value would fail at that point.
        ''' </summary>
        Private daysLeftField As String
        
        ''' <summary>
        ''' Date is a value type, so if the element is missing from the XML this keeps Date's
        ''' default value rather than Nothing.
        ''' </summary>
        Private datePurchasedField As Date
        
        Private msgField As String
        
        Public Property HDSN() As String
            Get
                Return Me.hDSNField
            End Get
            Set
                Me.hDSNField = value
            End Set
        End Property
        
        Public Property PID() As String
            Get
                Return Me.pIDField
            End Get
            Set
                Me.pIDField = value
            End Set
        End Property
        
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        Public Property DaysLeft() As String
            Get
                Return Me.daysLeftField
            End Get
            Set
                Me.daysLeftField = value
            End Set
        End Property
        
        Public Property DatePurchased() As Date
            Get
                Return Me.datePurchasedField
            End Get
            Set
                Me.datePurchasedField = value
            End Set
        End Property
        
        Public Property Msg() As String
            Get
                Return Me.msgField
            End Get
            Set
                Me.msgField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class NewUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values returned by the service call; element 0 is the method's return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to code in this assembly. The exception and cancelled
        ''' arguments go to the base class, which Result checks before reading results.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As FibChartsUser
            Get
                ' Throws if the call was cancelled or failed, with a failure wrapped as the inner
                ' exception. Reading Result after an error therefore raises rather than returning
                ' Nothing.
                Me.RaiseExceptionIfNecessary
                ' CType on Nothing yields Nothing, so an empty reply gives a null user rather than
                ' an exception.
                Return CType(Me.results(0),FibChartsUser)
            End Get
        End Property
    End Class
End Namespace

Namespace com.belvirio.www.Email
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belvirio.com/belvirio/jigarosoftware/")>  _
    Public Class EmailInfo
        
        Private subjectField As String
        
        Private senderField As String
        
        Private recipientField As String
        
        Private replyToField As String
        
        Private bodyField As String
        
        Public Property Subject() As String
            Get
                Return Me.subjectField
            End Get
            Set
                Me.subjectField = value
            End Set
        End Property
        
        Public Property Sender() As String
            Get
                Return Me.senderField
            End Get
            Set
                Me.senderField = value
            End Set
        End Property
        
        Public Property Recipient() As String
            Get
                Return Me.recipientField
            End Get
            Set
                Me.recipientField = value
            End Set
        End Property
        
        Public Property ReplyTo() As String
            Get
                Return Me.replyToField
            End Get
            Set
                Me.replyToField = value
            End Set
        End Property
        
        Public Property Body() As String
            Get
                Return Me.bodyField
            End Get
            Set
                Me.bodyField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as in NewUserCompletedEventArgs: element 0 holds the string returned by the
        ''' send call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Same guard as NewUserCompletedEventArgs.Result: a failed or cancelled send
                ' throws here instead of yielding a string.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace

Namespace com.belvirio.FibCharts
    
    ''' <summary>
    ''' Handlers get the sender and the args, and should read e.Error or e.Cancelled before
    ''' e.Result, since Result throws in those cases.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub NewUserCompletedEventHandler(ByVal sender As Object, ByVal e As NewUserCompletedEventArgs)
End Namespace

Namespace com.belvirio.www.Email
    
    ''' <summary>
    ''' Same pattern as NewUserCompletedEventHandler, but for the email send, so e.Result is the
    ''' returned string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub SendEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendEmailCompletedEventArgs)
End Namespace
