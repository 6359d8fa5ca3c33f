Imports LMWebCreatorKernelRes11
Imports LMHypKernelWrp11

''' <summary>
''' The panel object: its settings, kept beside the host object that shows it on the page.
''' </summary>
Public Class OBJPanel
    Inherits KernelManageObject.CLMManageObject

    ''' <summary>Raised after the host moved the panel into another parent.</summary>
    Public Event OnParentChange()

    Public m_BackgroundColor1 As String = "GlobalColor1"
    Public m_BackgroundColor2 As String = "GlobalColor2"
    ''' <summary>0 is a plain background; 1 to 4 are the gradient styles.</summary>
    Public m_GradientStyle As Integer = 0
    Public m_dockingEnabled As Boolean = False
    Public m_dockingPosition As Short = 0
    Public m_extensibleChecked As Boolean = False
    Public m_extensibleEnabled As Boolean
    Public m_BodyBGFilename As String = ""
    ''' <summary>The image types that a page can show.</summary>
    Public validExtensions() As String = {"gif", "jpg", "jpeg", "png"}

    Private ReadOnly m_objwrp As CLMObject

    Public Sub New(ByVal obj As CLMObject)
        m_objwrp = obj
        m_extensibleEnabled = IsParentThePage()
    End Sub

    Public Function GetPresetName() As String
        Return "Panel"
    End Function

    Public Function IsParentThePage() As Boolean
        Return m_objwrp.parent IsNot Nothing AndAlso m_objwrp.parent.parent Is Nothing
    End Function

    ''' <summary>Makes the panel as wide as the page, or gives it back its own width.</summary>
    Public Sub SetIsFullWidth(ByVal kernel As CLMKernel, ByVal value As Boolean)
        m_objwrp.fullwidth = value
        kernel.PlaceFloatingBoxs()
    End Sub

    ''' <summary>The background image's file name as the page names it, or Nothing when its
    ''' extension is not one of validExtensions.</summary>
    Public Function GetImageFilenameForHTML() As String
        Dim extension As String = IO.Path.GetExtension(m_BodyBGFilename).TrimStart("."c).ToLowerInvariant()
        If Array.IndexOf(validExtensions, extension) < 0 Then
            Return Nothing
        End If
        Return IO.Path.GetFileName(m_BodyBGFilename)
    End Function

    Public Overrides Sub ParentChanged()
        m_extensibleEnabled = IsParentThePage()
        RaiseEvent OnParentChange()
    End Sub

End Class
