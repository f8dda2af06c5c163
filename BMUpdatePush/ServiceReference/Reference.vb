Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ServiceReference
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadCategorysCompletedEventHandler(ByVal sender As Object, ByVal e As LoadCategorysCompletedEventArgs)
    
    ''' <summary>
    ''' Each instance carries the outcome of one asynchronous call. Error, Cancelled and UserState
    ''' live in the AsyncCompletedEventArgs base, while the reply values live in a private array
    ''' read by position. DebuggerStepThrough makes the debugger step over these members, so a
    ''' breakpoint must be set inside one to stop here. Every other class in this namespace follows
    ''' this shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadCategorysCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This array holds the reply values by position, with the return value at 0. It is read
        ''' only through the guarded getters, so it is never indexed on a failed or cancelled call.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend keeps construction inside this assembly. Other code can only read the object,
        ''' since every public member is a read-only property.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' VB requires MyBase.New as the first statement. It fixes Error, Cancelled and
            ' UserState for the whole life of the object.
            MyBase.New(exception, cancelled, userState)
            ' Only the reference is stored, not a copy. The creator and this object share the
            ' array, so any later change to it shows through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' RaiseExceptionIfNecessary runs before the array is touched. If Error is set, it
                ' throws a TargetInvocationException with Error as its InnerException. If
                ' Cancelled is True, it throws InvalidOperationException. A handler must therefore
                ' check Error and Cancelled first, because reading Result on a failed call throws
                ' instead of returning a default.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element comes back as Nothing, not as an empty string. Test with
                ' String.IsNullOrEmpty before parsing the text.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadCategorys1CompletedEventHandler(ByVal sender As Object, ByVal e As LoadCategorys1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadCategorys1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same shape as LoadCategorysCompletedEventArgs, but the single reply value is a byte
        ''' array instead of text.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Every argument is taken as given. The constructor checks neither the array length nor
        ''' the element type, so a bad reply shows up only when Result is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' exception, cancelled and userState go straight to the base, which exposes them as
            ' Error, Cancelled and UserState. None of them is kept in a field of this class.
            MyBase.New(exception, cancelled, userState)
            ' The array is kept even when exception is set, and it may then be Nothing. Every
            ' getter runs the guard before indexing, so a failed call never reaches the index.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Because the guard comes first, a failed call whose array is Nothing raises
                ' TargetInvocationException rather than NullReferenceException. The handler
                ' therefore finds the real cause in InnerException.
                Me.RaiseExceptionIfNecessary
                ' CType to Byte() does no conversion. An element of another type throws
                ' InvalidCastException, and Nothing comes back as Nothing, so test for Nothing
                ' before reading Length.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadSuppliersCompletedEventHandler(ByVal sender As Object, ByVal e As LoadSuppliersCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadSuppliersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Text reply at position 0, read with the same guard and Nothing rule as
        ''' LoadCategorysCompletedEventArgs.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' A Nothing array is accepted here. On a successful call, reading Result with such an
        ''' array throws NullReferenceException at the index, because the guard only looks at Error
        ''' and Cancelled.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing exception as Nothing and cancelled as False marks the call as successful.
            ' That is the only state in which Result returns a value instead of throwing.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' When Error and Cancelled are both set, Error is tested first, so the handler
                ' gets TargetInvocationException, not InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' Option Strict Off lets CType convert rather than only cast. A boxed number 42 at
                ' position 0 would come back as the text "42", while an element with no conversion
                ' to String throws InvalidCastException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadSuppliers1CompletedEventHandler(ByVal sender As Object, ByVal e As LoadSuppliers1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadSuppliers1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0; a Nothing element passes through unchanged.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Every class here takes its parameters in the same order: results, exception, cancelled,
        ''' userState. Code that creates these objects can therefore treat them alike.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' userState is handed back unchanged through UserState. When several calls overlap, it
            ' lets a handler match this completion to the call that started it.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' When the guard throws, Result has no value of its own. There is no fallback to
                ' an empty array.
                Me.RaiseExceptionIfNecessary
                ' The returned array is the very object held in the results array, not a copy.
                ' Writing into it changes what later reads of Result return.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadSupplierByNameCompletedEventHandler(ByVal sender As Object, ByVal e As LoadSupplierByNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadSupplierByNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Text reply; Nothing is not turned into an empty string.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor keeps no count of expected reply values. A text reply needs at least one
        ''' element, and an empty array makes Result throw IndexOutOfRangeException once the guard
        ''' passes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' On a cancelled call the guard throws InvalidOperationException. A handler that
                ' checks only Error before reading Result still fails on a cancel.
                Me.RaiseExceptionIfNecessary
                ' Under these conversion rules a boxed Boolean True at position 0 reads as the
                ' text "True". A String element is returned as the same instance.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadSupplierByName1CompletedEventHandler(ByVal sender As Object, ByVal e As LoadSupplierByName1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadSupplierByName1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply; an element of the wrong type throws InvalidCastException when read,
        ''' not at construction.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Storing the array after the base call changes nothing that can be observed, since no
            ' getter can run until the constructor returns.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' The guard builds a new exception object on each read. Catching it once in a
                ' handler does not stop a later read from throwing again.
                Me.RaiseExceptionIfNecessary
                ' If position 0 holds text rather than a byte array, this line throws
                ' InvalidCastException. Text is not turned into bytes.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadMFGCompletedEventHandler(ByVal sender As Object, ByVal e As LoadMFGCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadMFGCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Text reply at position 0; reading it after a cancel throws InvalidOperationException.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Code inside the assembly builds one instance per completed call. No member resets or
        ''' reuses an instance for a second call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' A handler can read Error and Cancelled freely, since neither of those base
                ' properties runs this guard; only Result does.
                Me.RaiseExceptionIfNecessary
                ' Only position 0 is read. For results holding "abc" and "x", Result returns "abc"
                ' and the second element is never looked at.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadMFGAllCompletedEventHandler(ByVal sender As Object, ByVal e As LoadMFGAllCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadMFGAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Text reply; an error on the call is rethrown on every read of Result, not just the
        ''' first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' exception may be of any Exception type. The base keeps it as given and the guard later
        ''' wraps it, so the handler finds the original type one level down, in InnerException.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A String element is returned as the same instance. Strings cannot change, so no
                ' later read can see it altered.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadMFGAll1CompletedEventHandler(ByVal sender As Object, ByVal e As LoadMFGAll1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadMFGAll1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply; every read returns the same array instance, so a change made by one
        ''' reader is seen by the next.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Byte array twin of LoadMFGAllCompletedEventArgs. Only the type read from position 0
        ''' differs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' A handler that reads Result without first checking Error lets the wrapped
                ' exception escape the handler.
                Me.RaiseExceptionIfNecessary
                ' An empty byte array at position 0 comes back with Length 0, which is distinct
                ' from Nothing. A handler may need to treat both as no data.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadMFGDirectCompletedEventHandler(ByVal sender As Object, ByVal e As LoadMFGDirectCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadMFGDirectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Text reply at position 0, behind the shared guard.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' No event is raised from here. The object only carries data to a handler of the matching
        ''' delegate type.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The guard looks only at Error and Cancelled. It cannot tell whether position 0
                ' holds a usable value, so a successful call with a Nothing element returns
                ' Nothing.
                Me.RaiseExceptionIfNecessary
                ' An element that is already a String comes back unchanged. Conversion applies
                ' only to other types, such as numbers or dates.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadMFGDirect1CompletedEventHandler(ByVal sender As Object, ByVal e As LoadMFGDirect1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadMFGDirect1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0; test for Nothing before reading Length.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The results argument can be longer than needed. Extra elements are carried along but
        ''' never read by this class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' A handler that returns early when Cancelled is True never reaches this guard, so
                ' the InvalidOperationException is never raised.
                Me.RaiseExceptionIfNecessary
                ' Given results holding a Byte() of Length 3, Result returns that same Byte() with
                ' Length 3. Nothing is trimmed or padded.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadMFGBySupplierCompletedEventHandler(ByVal sender As Object, ByVal e As LoadMFGBySupplierCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadMFGBySupplierCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Text reply, guarded by RaiseExceptionIfNecessary like the rest.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Read-only after construction: no member assigns results again, so the reply a handler
        ''' sees cannot be swapped for another array through this class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Because the guard sits inside the getter, merely evaluating Result in a debugger
                ' watch on a failed call also throws.
                Me.RaiseExceptionIfNecessary
                ' Option Strict Off lets CType pick a conversion here. An element of type Date
                ' would therefore come back as text rather than throwing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadMFGBySupplier1CompletedEventHandler(ByVal sender As Object, ByVal e As LoadMFGBySupplier1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadMFGBySupplier1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply; only position 0 is read, so any further reply values are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The exception argument is stored even when cancelled is True. Both states can be
        ''' reported at once, and the guard then throws for Error.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' A set Error does not mean position 0 is empty. Once an error is recorded, the
                ' guard simply stops any reply value from being returned.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductsBySupplierCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductsBySupplierCategoryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductsBySupplierCategoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Text reply; a failed call throws TargetInvocationException here, with the cause in
        ''' InnerException.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor does not depend on which operation completed. Only the class name ties
        ''' it to its delegate.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Because the guard always wraps Error, catch TargetInvocationException around
                ' this read, not the original exception type.
                Me.RaiseExceptionIfNecessary
                ' Only the reference at position 0 is converted. The conversion does not trim or
                ' otherwise change the contents of a String.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductsBySupplierCategory1CompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductsBySupplierCategory1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductsBySupplierCategory1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply read from position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Takes the same arguments as its text twin above. Only the type of Result separates the
        ''' two classes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' A cancel still reads as a cancel even if data sits at position 0. Once Cancelled
                ' is True, the guard throws and that element stays hidden.
                Me.RaiseExceptionIfNecessary
                ' An Object() or String element at position 0 fails this cast with
                ' InvalidCastException. Arrays of other element types do not convert to Byte().
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductsBySupplierCategoryMFGNameCompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductsBySupplierCategoryMFGNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductsBySupplierCategoryMFGNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Text reply read from position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The completed state is built in one step and there is no setter, so the object never
        ''' changes from a failed state to a successful one.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' On a successful call whose reply array is empty, this index throws
                ' IndexOutOfRangeException, because the guard does not look at the array at all.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductsBySupplierCategoryMFGName1CompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductsBySupplierCategoryMFGName1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductsBySupplierCategoryMFGName1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply read from position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Shares its operation name with the text class above. The only difference is that it
        ''' reads position 0 as Byte() instead of String.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Reading Result only after checking that Error is Nothing and Cancelled is False
                ' avoids both exceptions this guard can throw.
                Me.RaiseExceptionIfNecessary
                ' Casting Object to Byte() is a reference cast. No bytes are copied, so a large
                ' reply costs no extra memory on each read.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductByModelCompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductByModelCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductByModelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Unlike the paired Load classes above, both this class and the next return a byte array,
        ''' not text.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' There is one instance per completion. Reading Result many times does not create new
        ''' arrays.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' A boxed single Byte at position 0, rather than a Byte(), fails this cast. A
                ' single value is not wrapped into a one-element array.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductByModel1CompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductByModel1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductByModel1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout and byte array type as LoadProductByModelCompletedEventArgs.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' A userState of Nothing is kept as Nothing. The base does not substitute a default.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' Two reads of Result in a row return references that compare equal with Is, since
                ' no copy is made.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductByUPCMfgNameMfgNumberCompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductByUPCMfgNameMfgNumberCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductByUPCMfgNameMfgNumberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply; no text variant of this class exists among these classes.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' If the guard throws, no public member of this object gives access to the reply
                ' bytes.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductByUPCCompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductByUPCCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductByUPCCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply, with the same guard and cast rules as the other byte array classes.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Error alone decides the TargetInvocationException. Its InnerException is the
                ' exact object passed to the constructor as exception.
                Me.RaiseExceptionIfNecessary
                ' Position 0 must hold a Byte() or Nothing. Anything else, such as a String, makes
                ' this line throw InvalidCastException.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductByNameNumberCompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductByNameNumberCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductByNameNumberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Nothing checks that exception and results agree. A call marked as failed can still carry
        ''' a non-empty array, and a successful one may carry Nothing.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' The returned bytes are handed over as received. This class applies no decoding
                ' of its own.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetManufacturerNameListCompletedEventHandler(ByVal sender As Object, ByVal e As GetManufacturerNameListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetManufacturerNameListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Behaves like LoadProductByNameNumberCompletedEventArgs in every respect. The Result type
        ''' and the position read are the same.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' A reply whose element is an empty Byte() returns Length 0 here. The guard does
                ' not treat an empty reply as an error.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetManufacturerNamePagedListCompletedEventHandler(ByVal sender As Object, ByVal e As GetManufacturerNamePagedListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetManufacturerNamePagedListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0; the guard runs on each read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only the reply array and the base state are carried. No request arguments are stored in
        ''' this object.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' For this array type CType acts as a plain reference cast, so no conversion
                ' routine runs even with Option Strict Off.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductsBySupplierDirectCompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductsBySupplierDirectCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductsBySupplierDirectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Arguments are kept as received. With results as Nothing and exception as Nothing, Result
        ''' later throws NullReferenceException instead of returning Nothing.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductsBySupplierSelectCompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductsBySupplierSelectCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductsBySupplierSelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Differs from LoadProductsBySupplierDirectCompletedEventArgs only in its name and in the
        ''' delegate that carries it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductsBySupplierDirectPaginateCompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductsBySupplierDirectPaginateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductsBySupplierDirectPaginateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The base stores UserState as Object, so a value type passed as userState is boxed here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' The array returned here is the reply at position 0. No other member of this
                ' class exposes reply data.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductsBySupplierSelectPaginateCompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductsBySupplierSelectPaginateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductsBySupplierSelectPaginateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' A separate class per operation lets each delegate type name its own argument type, even
        ''' though the members match LoadProductsBySupplierSelectCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadProductsFreeSearchPaginateCompletedEventHandler(ByVal sender As Object, ByVal e As LoadProductsFreeSearchPaginateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadProductsFreeSearchPaginateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' When built with exception set, the object still reports Cancelled exactly as passed. The
        ''' two flags are independent in the base.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' With Cancelled True and Error Nothing, this line throws
                ' InvalidOperationException and Result yields nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetProductFilteredCountCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductFilteredCountCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProductFilteredCountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Count reply; together with the next class, this is the only value type returned here.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The count arrives boxed as Object in the results array. It is only unboxed when Result
        ''' is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Long
            Get
                ' A failed call never yields a count, not even 0. The guard throws before the
                ' conversion that would map Nothing to 0.
                Me.RaiseExceptionIfNecessary
                ' Under VB conversion rules a Nothing element gives 0, not an exception. An absent
                ' count and a true zero therefore look the same to the caller. A boxed Long
                ' unboxes unchanged.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetProductFilteredCountRawCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductFilteredCountRawCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProductFilteredCountRawCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Count reply, read the same way as in GetProductFilteredCountCompletedEventArgs.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same layout as the other count class; only the class and delegate names differ.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Long
            Get
                ' If the element is a String such as "42", Option Strict Off conversion parses it
                ' to 42. A String that is not a number throws InvalidCastException.
                Me.RaiseExceptionIfNecessary
                ' The same Long rule as in GetProductFilteredCountCompletedEventArgs applies here:
                ' Nothing reads as 0.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetSnapUpdateUrlCompletedEventHandler(ByVal sender As Object, ByVal e As GetSnapUpdateUrlCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSnapUpdateUrlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Text reply at position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The reply is plain text. Nothing here checks that it has any particular form before a
        ''' caller uses it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing passes through as Nothing. Code that goes on to parse or open the text
                ' needs its own check.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetFloorPlanStencilCompletedEventHandler(ByVal sender As Object, ByVal e As GetFloorPlanStencilCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetFloorPlanStencilCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two reply values: the byte array at position 0 and the text behind ErrorMessage at
        ''' position 1.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The results array for this class should hold two elements. The constructor does not
        ''' enforce this, and a short array fails only in ErrorMessage.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Both getters share this guard, so a failed or cancelled call hides the byte
                ' array and the text alike.
                Me.RaiseExceptionIfNecessary
                ' Result and ErrorMessage read the same array, but nothing here ties one value to
                ' the other. A Nothing Result says nothing about the text at position 1, so check
                ' each on its own.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ErrorMessage() As String
            Get
                ' ErrorMessage is guarded the same way as Result. A transport failure or a cancel
                ' therefore shows up here as an exception, never as text. The text at position 1
                ' exists only when the call completed, and it is separate from Error.
                Me.RaiseExceptionIfNecessary
                ' Position 1 is the second reply value, after the return value at position 0. If
                ' the array has fewer than two elements, this throws IndexOutOfRangeException even
                ' though Result still works.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetFloorPlanStencil1CompletedEventHandler(ByVal sender As Object, ByVal e As GetFloorPlanStencil1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetFloorPlanStencil1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two-value layout, like GetFloorPlanStencilCompletedEventArgs.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same two-element layout as the class above. The reply at position 0 and the text at
        ''' position 1 are stored together in one array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ErrorMessage() As String
            Get
                ' ErrorMessage has no check of its own beyond this guard. On a completed call, a
                ' Nothing element at position 1 returns Nothing, not an empty string.
                Me.RaiseExceptionIfNecessary
                ' Text at position 1 goes through the same String conversion as other text
                ' replies, so a boxed number there comes back in text form.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetElevationStencilCompletedEventHandler(ByVal sender As Object, ByVal e As GetElevationStencilCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetElevationStencilCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two-value layout, like GetFloorPlanStencilCompletedEventArgs.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The expected reply array holds the byte array first and the text second. If the text
        ''' comes first, Result throws InvalidCastException.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ErrorMessage() As String
            Get
                ' After a failure, a handler cannot get the text at position 1 here. The guard
                ' throws first, and its exception is then the only report.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetElevationStencil1CompletedEventHandler(ByVal sender As Object, ByVal e As GetElevationStencil1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetElevationStencil1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two-value layout, like GetFloorPlanStencilCompletedEventArgs.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Identical in layout to GetElevationStencilCompletedEventArgs; the two classes differ
        ''' only in name and delegate.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ErrorMessage() As String
            Get
                ' For results holding a Byte() of Length 10 followed by Nothing, a completed call
                ' gives Result as those 10 bytes and ErrorMessage as Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetSyraVanUpdaterCompletedEventHandler(ByVal sender As Object, ByVal e As GetSyraVanUpdaterCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSyraVanUpdaterCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two-value layout, like GetFloorPlanStencilCompletedEventArgs.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Both reply positions go unchecked here. A handler that needs both values must read
        ''' ErrorMessage as well, since it can fail apart from Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result and then ErrorMessage runs the guard twice, and both throw the
                ' same way on a failed call.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ErrorMessage() As String
            Get
                ' Reading ErrorMessage before Result changes nothing. Each getter stands alone,
                ' and the guard decides both.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetSyraVanUpdaterVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetSyraVanUpdaterVersionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSyraVanUpdaterVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Text reply at position 0; a Nothing element stays Nothing.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' A single text value is expected at position 0. The class does not compare or parse it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' String conversion here works as for the other text replies: a boxed Long 3 would
                ' come back as the text "3".
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadPatronLicenseByHWIdCompletedEventHandler(ByVal sender As Object, ByVal e As LoadPatronLicenseByHWIdCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadPatronLicenseByHWIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Byte array reply with the usual four-argument constructor. This class has no member for
        ''' a second reply value.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadPatronByHWIdCompletedEventHandler(ByVal sender As Object, ByVal e As LoadPatronByHWIdCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadPatronByHWIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same form as LoadPatronLicenseByHWIdCompletedEventArgs, and the numbered twin after it
        ''' matches apart from its name.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadPatronByHWId1CompletedEventHandler(ByVal sender As Object, ByVal e As LoadPatronByHWId1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadPatronByHWId1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Byte array reply at position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Matches LoadPatronByHWIdCompletedEventArgs member for member. Code written against one
        ''' type will not accept the other, since they share nothing but the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LoadPatronLicenseByHWId1CompletedEventHandler(ByVal sender As Object, ByVal e As LoadPatronLicenseByHWId1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadPatronLicenseByHWId1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply values by position. Only position 0, a byte array, is read, and the array is held
        ''' for as long as this object lives.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' All four arguments are stored: three in the base and the array here. Nothing is derived
        ''' or computed at construction.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element yields Nothing. An element of any type other than Byte()
                ' throws InvalidCastException.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub AddPatronInfoCompletedEventHandler(ByVal sender As Object, ByVal e As AddPatronInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddPatronInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply values by position. Position 0 holds the text reply, the only one read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Error and Cancelled reflect only the arguments given here. A text reply that describes a
        ''' problem does not make the guard throw.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' On a completed call, only an Error set by the creator makes this read fail. The
                ' reply text itself is never examined.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub UpdatePatronInfoCompletedEventHandler(ByVal sender As Object, ByVal e As UpdatePatronInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdatePatronInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply values by position; the text reply sits at position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same construction as AddPatronInfoCompletedEventArgs. Neither class keeps the request
        ''' that produced the reply.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element reads as Nothing here, so a completed call can still hand the
                ' caller no text at all.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetSubscriptionUrlCompletedEventHandler(ByVal sender As Object, ByVal e As GetSubscriptionUrlCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSubscriptionUrlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply values by position; only the text at position 0 is exposed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same construction as the other text classes. The reply is stored as received, with no
        ''' check on its format.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The text is returned unchanged; any leading or trailing spaces in the reply are
                ' kept.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetRenewalNoticeCountdownCompletedEventHandler(ByVal sender As Object, ByVal e As GetRenewalNoticeCountdownCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetRenewalNoticeCountdownCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply values by position; position 0 holds a number read as Integer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' A numeric reply stays boxed in the array. Its type is settled only when Result converts
        ''' it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' As in the count classes, the guard runs before any conversion, so a failed call
                ' never returns 0.
                Me.RaiseExceptionIfNecessary
                ' Under Option Strict Off this converts: Nothing gives 0 and a boxed Integer 5
                ' gives 5. A boxed Long 3000000000 throws OverflowException because it exceeds the
                ' Integer range.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub RequestRegistrationCompletedEventHandler(ByVal sender As Object, ByVal e As RequestRegistrationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RequestRegistrationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply values by position; position 0 holds the flag read as Boolean.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Follows the same four-argument construction; only the conversion in Result differs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' A cancelled call throws here instead of reading as False, so a False from Result
                ' always comes from a completed call.
                Me.RaiseExceptionIfNecessary
                ' Nothing converts to False, so a missing flag and a real False look the same. A
                ' boxed Integer 0 gives False, and any other number, such as 2, gives True.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
