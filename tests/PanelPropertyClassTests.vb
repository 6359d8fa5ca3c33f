Imports System.ComponentModel
Imports LMWebCreatorKernelRes11

''' <summary>What the property grid does, through PanelPropertyClass as the host creates it.</summary>
Public Class PanelPropertyClassTests

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test gets a fresh kernel with an empty
    ''' UndoSteps list.
    ''' </summary>
    Private ReadOnly kernel As New CLMKernel("en-US", False)
    Private ReadOnly obj As New CLMHostObject(kernel, "panel1", New CLMHostObject(kernel, "page", Nothing))
    ''' <summary>
    ''' m_propertygrid is set just as PanelHost.ShowProperties does before it shows the object.
    ''' </summary>
    Private ReadOnly properties As New PanelPropertyClass(obj, New OBJPanel(obj)) With {.m_propertygrid = New PropertyGrid}

    <Fact>
    Public Sub AutoHeight_RecordsTheOldValueAndPlacesTheFloatingBoxes()
        Dim output As New IO.StringWriter
        Dim standard As IO.TextWriter = Console.Out
        ' Console output is redirected because the stub kernel writes its refresh and placement
        ' requests there. The Finally block puts the real output back even when the setter throws.
        Console.SetOut(output)
        Try
            properties.AutoHeight = True
        Finally
            Console.SetOut(standard)
        End Try

        Assert.True(obj.autoheight)
        ' The stub records an undo step as "name.property=old value", so the test expects the
        ' value from before the change, False.
        Assert.Equal({"panel1.autoheight=False"}, kernel.UndoSteps)
        Assert.Contains("place floating boxes", output.ToString())
    End Sub

    <Fact>
    Public Sub MinHeight_TakesANumberAndRefusesText()
        properties.MinHeight = "120"
        Assert.Equal(120, obj.min_height)

        ' The test expects text that is not a number to throw InvalidCastException and to leave
        ' the earlier 120 in place.
        Assert.Throws(Of InvalidCastException)(Sub() properties.MinHeight = "abc")
        Assert.Equal("120", properties.MinHeight)
    End Sub

    <Fact>
    Public Sub PaddingAndDocking_ReachTheHostObjectAndShowInTheirCategories()
        properties.Padding_Left = 7
        properties.DockInParent = "left"
        Assert.Equal(7, obj.padding_left)
        Assert.Equal("left", obj.dock_in_parent)

        Dim grid As PropertyDescriptorCollection = TypeDescriptor.GetProperties(properties)
        ' The base class marks these properties Browsable(False), and the test expects
        ' PanelPropertyClass to show them again under its own category names.
        Assert.True(grid("Padding_Left").IsBrowsable And grid("DockInParent").IsBrowsable)
        Assert.Equal("Children Alignment", grid("Padding_Left").Category)
        Assert.Equal("Alignment", grid("DockInParent").Category)
        Assert.Equal("Dimensions", grid("AutoHeight").Category)
    End Sub

    <Fact>
    Public Sub AManageObjectThatIsNotAPanel_IsRefused()
        ' The test expects the constructor to throw when the manage object it is given is not an
        ' OBJPanel.
        Assert.Throws(Of InvalidCastException)(Function() New PanelPropertyClass(obj, New KernelManageObject.CLMManageObject()))
    End Sub

End Class
