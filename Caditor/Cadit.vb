''' <summary>
''' Lazily creates and caches shared objects for each thread: an application object of type Main, a
''' Compu computer object, the current user and a CadForms collection. Each property builds its
''' object on first read and reuses it afterwards. Because the backing fields are ThreadStatic, each
''' thread gets its own copies. CadForms holds one default Main form. GetForm recreates that form
''' whenever it is missing or disposed, and it is released only by assigning Nothing through
''' SetForm.
''' </summary>
Friend NotInheritable Class Cadit

    Public Shared ReadOnly Property Application() As Main
        <System.Diagnostics.DebuggerStepThrough()> _
        Get
            If Application_Instance Is Nothing Then
                Application_Instance = New Main()
            End If
            Return Application_Instance
        End Get
    End Property
    ''' <summary>
    ''' ThreadStatic gives each thread its own field, so a second thread reading Application builds
    ''' a separate Main.
    ''' </summary>
    <ThreadStatic()> Private Shared Application_Instance As Main

    Public Shared ReadOnly Property Computer() As Compu
        <System.Diagnostics.DebuggerStepThrough()> _
        Get
            If Computer_Instance Is Nothing Then
                Computer_Instance = New Compu()
            End If
            Return Computer_Instance
        End Get
    End Property
    <ThreadStatic()> Private Shared Computer_Instance As Compu

    Public Shared ReadOnly Property User() As Global.Microsoft.VisualBasic.ApplicationServices.User
        <System.Diagnostics.DebuggerStepThrough()> _
        Get
            If User_Instance Is Nothing Then
                User_Instance = New Global.Microsoft.VisualBasic.ApplicationServices.User()
            End If
            Return User_Instance
        End Get
    End Property
    <ThreadStatic()> Private Shared User_Instance As Global.Microsoft.VisualBasic.ApplicationServices.User

    Public Shared ReadOnly Property Forms() As CadForms
        <System.Diagnostics.DebuggerStepThrough()> _
        Get
            If Forms_Instance Is Nothing Then
                Forms_Instance = New CadForms()
            End If
            Return Forms_Instance
        End Get
    End Property
    <ThreadStatic()> Private Shared Forms_Instance As CadForms

    Friend NotInheritable Class CadForms

        Private Main_instance As Main
        Public Property Main() As Main
            <System.Diagnostics.DebuggerStepThrough()> _
            Get
                Return GetForm(Main_instance, Main_isCreating)
            End Get
            <System.Diagnostics.DebuggerStepThrough()> _
            Set(ByVal value As Main)
                SetForm(Main_instance, value)
            End Set
        End Property

        Private Main_isCreating As Boolean
        ''' <summary>
        ''' Returns the cached form, creating it when it is absent or disposed; isCreating is passed
        ''' by reference so the flag lives in the calling property's own field.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Shared Function GetForm(Of T As {New, Form})(ByRef instance As T, ByRef isCreating As Boolean) As T
            If instance Is Nothing OrElse instance.IsDisposed Then
                ' A true flag here means the form's constructor read this same property again,
                ' which would otherwise recurse without end.
                If isCreating Then
                    Throw New InvalidOperationException(Global.Microsoft.VisualBasic.CompilerServices.Utils.GetResourceString("WinForms_RecursiveFormCreate"))
                End If
                isCreating = True
                Try
                    Try
                        instance = Activator.CreateInstance(Of T)()
                    Catch ex As Exception
                        ' Activator wraps constructor exceptions, so the inner exception carries
                        ' the real cause.
                        Throw New InvalidOperationException(Global.Microsoft.VisualBasic.CompilerServices.Utils.GetResourceString("WinForms_SeeInnerException", ex.InnerException.Message), ex.InnerException)
                    End Try
                Finally
                    ' Clearing the flag in Finally lets a later read retry after a failed
                    ' construction.
                    isCreating = False
                End Try
            End If
            Return instance
        End Function
        <System.Diagnostics.DebuggerStepThrough()> Private Shared Sub SetForm(Of T As Form)(ByRef instance As T, ByVal value As T)
            ' The same reference, including both being Nothing, returns early, so Dispose is never
            ' called on a null field.
            If instance Is value Then
                Return
            End If
            If value Is Nothing Then
                instance.Dispose()
                instance = Nothing
            Else
                Throw New ArgumentException("Property can only be set to null")
            End If
        End Sub
    End Class
End Class
