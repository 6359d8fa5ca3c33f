' Exposes a panel object's layout settings to a property grid, building on the base property
' object that the constructor sets up. The auto-height and minimum-height setters first record the
' old value in the kernel's undo history and then write the new one. After writing, they ask the
' kernel to re-place the floating boxes so the layout follows the change. The padding,
' child-alignment and docking properties keep the base behaviour and only add attributes that show
' them in the grid under their categories.
Option Explicit On

Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports LMWebCreatorKernelRes11
Imports LMHypKernelWrp11

Public Class PanelPropertyClass
    Inherits ClassBasePropertiesObject

    ''' <summary>
    ''' SetObjectBase must run before any property is read, because every getter and setter here
    ''' goes through m_object. The CType cast throws an InvalidCastException when manobjet is not an
    ''' OBJPanel, so construction fails for other kinds of managed object.
    ''' </summary>
    Public Sub New(ByVal objet As CLMObject, ByVal manobjet As KernelManageObject.CLMManageObject)
        MyBase.New()

        SetObjectBase(objet)
        m_panel = CType(manobjet, OBJPanel)
    End Sub

    Private m_panel As OBJPanel = Nothing

    <System.ComponentModel.TypeConverter(GetType(TrueFalseConverter)), GlobalizedCategory("CAT_DIMENSIONS")> Public Overloads Property AutoHeight() As Boolean

        Get
            Return m_object.autoheight
        End Get

        Set(ByVal Value As Boolean)

            Dim l_str_Objet As String = m_object.objectname

            ' The undo step is pushed before the assignment so that it captures the value held
            ' before the change.
            m_kernel.PushUndoPropertyBoolean(l_str_Objet, "autoheight", m_object.autoheight, True)

            Try

                m_object.autoheight = Value
                ' The grid is refreshed here, though MinHeight's setter does not refresh it.
                m_propertygrid.Refresh()

                ' Any exception from the write, the refresh or the box placement is caught and
                ' discarded, so the grid reports no error.
                m_kernel.PlaceFloatingBoxs()
            Catch

            End Try
        End Set
    End Property

    <GlobalizedCategory("CAT_DIMENSIONS")> Public Overloads Property MinHeight() As String
        Get
            Return CStr(m_object.min_height)
        End Get

        Set(ByVal Value As String)

            Dim l_str_Objet As String = m_object.objectname

            ' CInt throws on text such as "abc" before any undo step is pushed, and the property grid
            ' refuses the value. Fractions round to the nearest even number: "12.6" gives 13, "12.5" gives 12.
            Dim l_int_MinHeight As Integer = CInt(Value)

            ' The old numeric min_height is recorded, not the incoming string.
            m_kernel.PushUndoPropertyLong(l_str_Objet, "min_height", m_object.min_height, True)

            Try

                m_object.min_height = l_int_MinHeight

                m_kernel.PlaceFloatingBoxs()
            Catch

            End Try
        End Set
    End Property

    ''' <summary>
    ''' This overrides only to add Browsable(True) and a category, and get and set pass straight to
    ''' the base. The properties that follow, down to DockInParent, work the same way.
    ''' </summary>
    <Browsable(True), GlobalizedCategory("CAT_CHILDREN_ALIGNMENT")> Public Overrides Property Padding() As Integer
        Get
            Return MyBase.Padding
        End Get
        Set(ByVal value As Integer)
            MyBase.Padding = value
        End Set
    End Property
    <Browsable(True), GlobalizedCategory("CAT_CHILDREN_ALIGNMENT")> Public Overrides Property Padding_Left() As Integer
        Get
            Return MyBase.Padding_Left
        End Get
        Set(ByVal value As Integer)
            MyBase.Padding_Left = value
        End Set
    End Property
    <Browsable(True), GlobalizedCategory("CAT_CHILDREN_ALIGNMENT")> Public Overrides Property Padding_Top() As Integer
        Get
            Return MyBase.Padding_Top
        End Get
        Set(ByVal value As Integer)
            MyBase.Padding_Top = value
        End Set
    End Property
    <Browsable(True), GlobalizedCategory("CAT_CHILDREN_ALIGNMENT")> Public Overrides Property Padding_Right() As Integer
        Get
            Return MyBase.Padding_Right
        End Get
        Set(ByVal value As Integer)
            MyBase.Padding_Right = value
        End Set
    End Property
    <Browsable(True), GlobalizedCategory("CAT_CHILDREN_ALIGNMENT")> Public Overrides Property Padding_Bottom() As Integer
        Get
            Return MyBase.Padding_Bottom
        End Get
        Set(ByVal value As Integer)
            MyBase.Padding_Bottom = value
        End Set
    End Property
    <Browsable(True), GlobalizedCategory("CAT_CHILDREN_ALIGNMENT")> Public Overrides Property IsChildsAlign() As String
        Get
            Return MyBase.IsChildsAlign
        End Get
        Set(ByVal value As String)
            MyBase.IsChildsAlign = value
        End Set
    End Property

    <Browsable(True), GlobalizedCategory("CAT_ALIGNMENT")> Public Overrides Property DockInParent() As String
        Get
            Return MyBase.DockInParent
        End Get
        Set(ByVal value As String)
            MyBase.DockInParent = value
        End Set
    End Property

End Class
