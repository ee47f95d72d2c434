Option Strict Off
Option Explicit On

Namespace ObvidorPhoneWebService

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcDeleteFehlKommCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the reply values passed to the constructor. Result reads only element zero, so any
        ''' further elements are ignored.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend scope means only code in this assembly can create these. The exception, cancelled
        ''' and userState arguments go unchanged to AsyncCompletedEventArgs, which exposes them as
        ''' Error, Cancelled and UserState and checks them in RaiseExceptionIfNecessary.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the caller's array reference rather than a copy, so a later change to that
            ' array's element zero is visible through Result.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' This check must run before the array is read. If Error is set, it throws a
                ' TargetInvocationException wrapping that error; if Cancelled is True, it throws
                ' InvalidOperationException. A failed or cancelled call therefore never returns a
                ' value.
                Me.RaiseExceptionIfNecessary
                ' With Option Strict Off this is a runtime VB conversion. A boxed True gives True,
                ' a Nothing element gives False instead of throwing, and an empty array throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcDeleteKonCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Same single-slot layout as the other classes here: only index zero is ever read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Error, Cancelled and UserState are kept by the base constructor, and the Friend scope
        ''' keeps construction inside this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference as given.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws on a recorded error or on cancellation before touching results, so Result
                ' never reports a value for a call that did not complete.
                Me.RaiseExceptionIfNecessary
                ' For example, results = {False} gives False. A Nothing element also gives False,
                ' so a False result alone does not show which of the two was passed in.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcFehlFotoVorhandenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only the first slot is used by Result; other slots are never read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The base class keeps the error, the cancellation flag and the user state so that
        ''' RaiseExceptionIfNecessary can check them later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Shares the caller's array.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' The error and cancellation checks come first; reordering them after the index
                ' would let a cancelled call read a stale or missing value.
                Me.RaiseExceptionIfNecessary
                ' Boxed True or False pass through unchanged, while a Nothing element converts to
                ' False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetFehlAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads only index zero and casts it to a byte array.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Construction is limited to this assembly; error, cancellation and user state are handed
        ''' straight to AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is kept by reference, not copied.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Rethrows the stored error as a TargetInvocationException, or throws
                ' InvalidOperationException when the call was cancelled, so no byte array is
                ' returned in either case.
                Me.RaiseExceptionIfNecessary
                ' Unlike the Boolean results, a Nothing element stays Nothing here, so a caller
                ' should check for Nothing before using Length. An element that is not a byte
                ' array makes the cast throw InvalidCastException.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetFehlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only element zero is read, as a byte array.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Passes the outcome fields to the base class, which exposes them as Error, Cancelled and
        ''' UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the caller's reference.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Throws before the cast when the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' The returned array is the same object held in results(0), so changes a caller
                ' makes to it are also seen by anyone else reading Result from this instance.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetFehlFotoAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Single-slot reply holder; Result casts index zero to a byte array.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Error, Cancelled and UserState are set through the base constructor.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Error or cancellation stops Result here with an exception instead of a value.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element returns Nothing, and an element of any other type throws
                ' InvalidCastException.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetFehlFotoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only the first element matters to Result.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend constructor; the outcome arguments are forwarded unchanged to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The field and the argument refer to the same array.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' A failed call surfaces its error here, wrapped in TargetInvocationException, and
                ' a cancelled call throws InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' Returns results(0) as a byte array, or Nothing when that element is Nothing.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetFehlFotoDeleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads index zero only.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Stores error, cancellation and state in the base class for RaiseExceptionIfNecessary.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No copy is made.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Guards the read: with an error or cancellation recorded, no byte array is handed
                ' out.
                Me.RaiseExceptionIfNecessary
                ' An empty results array throws IndexOutOfRangeException here, and a
                ' non-byte-array element throws InvalidCastException.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetFehlFotoDeleteMaxCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads element zero and converts it to Integer.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The base constructor keeps the outcome values that RaiseExceptionIfNecessary later
        ''' checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array reference is stored as given.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws on error or cancellation before any conversion takes place.
                Me.RaiseExceptionIfNecessary
                ' Runtime VB conversion under Option Strict Off. A boxed 7 gives 7 and a Nothing
                ' element gives 0. A boxed Long such as 3000000000, which exceeds Integer.MaxValue
                ' (2147483647), throws OverflowException.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetFehlKommAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only the first slot is read, as a byte array.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Forwards error, cancellation and user state to AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Shares the caller's array.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Result throws instead of returning when the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element yields Nothing, so callers need a Nothing check before using
                ' the bytes.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetFehlKommCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the reply; Result uses index zero.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend scope keeps creation within this assembly; the outcome goes to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' The error and cancellation checks run first on every read of Result, not just
                ' the first one.
                Me.RaiseExceptionIfNecessary
                ' Casts element zero to a byte array; any other element type throws
                ' InvalidCastException.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetFehlProCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads only index zero.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The base class keeps Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array without copying it.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Throws TargetInvocationException for a recorded error, or
                ' InvalidOperationException if the call was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Returns the byte array stored at index zero, which may be Nothing.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetFehlTreeAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Single-slot reply holder for a byte array.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Outcome arguments go straight to the base constructor.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same array object as the argument.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' A failure or cancellation is reported here as an exception, never as a Nothing
                ' result.
                Me.RaiseExceptionIfNecessary
                ' A Nothing result therefore means element zero itself was Nothing; it does not
                ' signal a failed call.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetFehlTreeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads element zero only.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend constructor; error, cancellation and state are handled by
        ''' AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Checked on each read, before indexing.
                Me.RaiseExceptionIfNecessary
                ' The cast throws InvalidCastException if element zero holds anything other than a
                ' byte array or Nothing.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetFileLizCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result converts element zero to Decimal.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The base class stores the outcome used by RaiseExceptionIfNecessary.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is not copied.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Decimal
            Get
                ' Throws on error or cancellation before any conversion.
                Me.RaiseExceptionIfNecessary
                ' Runtime VB conversion: a boxed Double 2.5 gives 2.5D, and a Nothing element
                ' gives 0D, so a zero result does not prove a zero was sent.
                Return CType(Me.results(0),Decimal)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetGewerkGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only index zero is read, as a byte array.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Forwards error, cancellation and user state unchanged.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the caller's reference.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Failed or cancelled calls throw here.
                Me.RaiseExceptionIfNecessary
                ' Returns element zero as a byte array, or Nothing if it is Nothing.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetGewerkVersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads element zero and converts it to String.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The base constructor keeps Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws before the conversion when the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Under Option Strict Off a boxed number converts to text, so 42 gives "42". A
                ' Nothing element stays Nothing and is not turned into an empty string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetGewerkeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Single-slot holder; Result casts index zero to a byte array.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend scope; the outcome is kept by the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No copy of the array is made.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Throws instead of returning bytes for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element returns Nothing; a different element type throws
                ' InvalidCastException.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcInsertFehlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads element zero as an Integer.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Forwards the outcome arguments to AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Shares the caller's array.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Error and cancellation checks run before the conversion.
                Me.RaiseExceptionIfNecessary
                ' A boxed Integer passes through unchanged, a Nothing element gives 0, and a boxed
                ' value outside the Integer range throws OverflowException.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcInsertFehlFotoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only the first slot is read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The base class stores the error, cancellation flag and user state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws TargetInvocationException or InvalidOperationException instead of
                ' returning a number.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element gives 0, so 0 cannot be told apart from a missing value here.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcInsertFehlKommCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result converts index zero to Integer.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend constructor; the outcome values are handed to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same array object as the argument.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Guards the read against failed or cancelled calls.
                Me.RaiseExceptionIfNecessary
                ' For example, a boxed Short 12 widens to 12, and a boxed Double 2.5 rounds to the
                ' even value 2 under VB conversion rules.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcIsFehlFotoUpToDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads element zero as Boolean.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Error, Cancelled and UserState are set through the base constructor.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Not copied.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws first if the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element converts to False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcRemoveKonFromVerteilerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only index zero is used.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The outcome is forwarded unchanged to AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's reference.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Error or cancellation throws here, so Result reports a value only for a
                ' completed call.
                Me.RaiseExceptionIfNecessary
                ' Element zero converts to Boolean; Nothing becomes False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateFehlAusfuehrendCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Single-slot reply holder read as Boolean.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend scope; the base class keeps the outcome.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws on a recorded error or on cancellation.
                Me.RaiseExceptionIfNecessary
                ' Because Option Strict is Off, a boxed string "True" also converts to True, while
                ' a string that is not a Boolean literal throws InvalidCastException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateFehlBeschreibCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads element zero only.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Forwards error, cancellation and state to the base constructor.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Shares the array.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Checked on every read, before indexing.
                Me.RaiseExceptionIfNecessary
                ' Returns element zero as Boolean, with Nothing giving False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateFehlErledigBisCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only the first element matters.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The base class stores the values that RaiseExceptionIfNecessary checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws instead of returning when the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' A boxed numeric element converts as VB does: 0 gives False and any other number
                ' gives True.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateFehlFotoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads index zero as Boolean.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend constructor; the outcome goes to AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Not copied.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Error and cancellation surface as exceptions here.
                Me.RaiseExceptionIfNecessary
                ' Nothing converts to False; an empty array throws IndexOutOfRangeException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateFehlGewerkCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Single-slot holder read as Boolean.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Forwards the outcome to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same array object as the argument.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws before conversion for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Converts element zero to Boolean.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateFehlKommCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only index zero is read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Error, Cancelled and UserState come from the base constructor.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws on error or cancellation.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element becomes False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateFehlPersonCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads element zero as Boolean.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend scope; the outcome is stored by the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Guards against reading a value from a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Converts element zero to Boolean.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateFehlStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only the first slot is used.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Forwards error, cancellation and user state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Shares the caller's array.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws first when Error is set or Cancelled is True.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element converts to False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateFehlTitelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads index zero as Boolean.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The base class keeps the outcome for later checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Not copied.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Error or cancellation throws here.
                Me.RaiseExceptionIfNecessary
                ' Converts element zero to Boolean.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateFehlZustaendigCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Single-slot holder read as Boolean.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend constructor; the outcome is forwarded unchanged.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws before indexing for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element gives False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateUserHomepageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only index zero is read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The base class stores Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same array object as the argument.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws on error or cancellation.
                Me.RaiseExceptionIfNecessary
                ' Converts element zero to Boolean.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateUserInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads element zero as Boolean.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Forwards the outcome to AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' A failed call throws TargetInvocationException and a cancelled one throws
                ' InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element becomes False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateUserLandCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only the first slot is used.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend scope; the base class keeps the outcome.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Shares the caller's array.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws before the conversion when needed.
                Me.RaiseExceptionIfNecessary
                ' Converts element zero to Boolean.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateUserOrtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads index zero as Boolean.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Error, cancellation and state go to the base constructor.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Not copied.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Error or cancellation throws here.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element converts to False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateUserPlzCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Single-slot holder read as Boolean.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Forwards the outcome unchanged.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws on a recorded error or on cancellation.
                Me.RaiseExceptionIfNecessary
                ' Converts element zero to Boolean.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateUserSkypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only index zero is read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The base class stores the outcome that RaiseExceptionIfNecessary checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same array object as the argument.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws before indexing for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element gives False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcUpdateUserStrasseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result reads element zero as Boolean.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend constructor; error, cancellation and user state go to AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws TargetInvocationException for an error, or InvalidOperationException for
                ' cancellation.
                Me.RaiseExceptionIfNecessary
                ' Converts element zero to Boolean; an empty array throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
End Namespace
