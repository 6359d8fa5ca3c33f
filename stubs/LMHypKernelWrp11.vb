' Stand-in for the host program's kernel (LMHypKernelWrp11), which can't be had here: only the
' members that LMPanel calls. Undo steps are kept in a list; refresh requests go to the console.
Namespace LMHypKernelWrp11

    ''' <summary>An object of the page, as the host hands it to a plug-in.</summary>
    Public Interface CLMObject
        Property objectname As String
        Property alt As String
        Property autoheight As Boolean
        Property min_height As Integer
        Property padding As Integer
        Property padding_left As Integer
        Property padding_top As Integer
        Property padding_right As Integer
        Property padding_bottom As Integer
        Property childs_align As String
        Property dock_in_parent As String
        Property fullwidth As Boolean
        ''' <summary>The object that holds this one; Nothing for the page itself.</summary>
        Property parent As CLMObject
        Sub GetKernel(ByRef kernel As CLMKernel)
    End Interface

    ''' <summary>The host's own object of the page.</summary>
    Public Class CLMHostObject
        Implements CLMObject

        Private ReadOnly m_kernel As CLMKernel

        Public Sub New(ByVal kernel As CLMKernel, ByVal name As String, ByVal parentObject As CLMObject)
            m_kernel = kernel
            objectname = name
            parent = parentObject
        End Sub

        Public Property objectname As String Implements CLMObject.objectname
        Public Property alt As String = "" Implements CLMObject.alt
        Public Property autoheight As Boolean Implements CLMObject.autoheight
        Public Property min_height As Integer Implements CLMObject.min_height
        Public Property padding As Integer Implements CLMObject.padding
        Public Property padding_left As Integer Implements CLMObject.padding_left
        Public Property padding_top As Integer Implements CLMObject.padding_top
        Public Property padding_right As Integer Implements CLMObject.padding_right
        Public Property padding_bottom As Integer Implements CLMObject.padding_bottom
        Public Property childs_align As String = "none" Implements CLMObject.childs_align
        Public Property dock_in_parent As String = "none" Implements CLMObject.dock_in_parent
        Public Property fullwidth As Boolean Implements CLMObject.fullwidth
        Public Property parent As CLMObject Implements CLMObject.parent

        Public Sub GetKernel(ByRef kernel As CLMKernel) Implements CLMObject.GetKernel
            kernel = m_kernel
        End Sub
    End Class

    Public Class CLMKernel

        Private ReadOnly m_language As String
        Private ReadOnly m_jQueryMobile As Boolean

        ''' <summary>The undo steps, oldest first.</summary>
        Public ReadOnly UndoSteps As New List(Of String)

        Public Sub New(ByVal language As String, ByVal jQueryMobile As Boolean)
            m_language = language
            m_jQueryMobile = jQueryMobile
        End Sub

        Public Sub GetAppliactionLanguage(ByRef language As String)
            language = m_language
        End Sub

        Public Function isjQueryMobileVersion() As Boolean
            Return m_jQueryMobile
        End Function

        Public Sub PushUndoModifyObject(ByVal obj As CLMObject, ByVal merge As Boolean)
            UndoSteps.Add("modify " & obj.objectname)
        End Sub

        Public Sub PushUndoPropertyBoolean(ByVal objectName As String, ByVal propertyName As String, ByVal oldValue As Boolean, ByVal merge As Boolean)
            UndoSteps.Add(objectName & "." & propertyName & "=" & oldValue)
        End Sub

        Public Sub PushUndoPropertyLong(ByVal objectName As String, ByVal propertyName As String, ByVal oldValue As Long, ByVal merge As Boolean)
            UndoSteps.Add(objectName & "." & propertyName & "=" & oldValue)
        End Sub

        Public Sub ReflectPropertyChange(ByVal objectName As String)
            Console.WriteLine("refresh " & objectName)
        End Sub

        Public Sub PlaceFloatingBoxs()
            Console.WriteLine("place floating boxes")
        End Sub

    End Class

End Namespace
