''' <summary>
''' Checks that OBJPanel gives the image's file name, in its own case, only for a listed extension,
''' compared in lower case, and Nothing for other extensions or none.
''' </summary>
Public Class OBJPanelTests

    <Fact>
    Public Sub ImageFilename_IsGivenOnlyForAValidExtension()
        Dim panel As New OBJPanel(New CLMHostObject(New CLMKernel("en-US", False), "panel1", Nothing)) With {.m_BodyBGFilename = "/tmp/pictures/Sky.PNG"}
        Assert.Equal("Sky.PNG", panel.GetImageFilenameForHTML())
        panel.m_BodyBGFilename = "/tmp/pictures/sea.bmp"
        Assert.Null(panel.GetImageFilenameForHTML())
        panel.m_BodyBGFilename = "/tmp/pictures/png"
        Assert.Null(panel.GetImageFilenameForHTML())
    End Sub

End Class
