<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class DrawFuncPropTests

    <Fact>
    Public Sub StoredPropertyTextReadsBackAsText()
        Dim vProps As New OOCConfigData.OOCObjectDrawFuncPropA(Nothing, Nothing)
        vProps.setPropVal("Width", "2,5")
        vProps.setPropVal("EntVisible", "False")
        vProps.setPropVal("LayerName", "Walls ""A""")
        Assert.Equal((2.5).ToString, vProps.getPropValStr("Width"))
        Assert.Equal("FALSE", vProps.getPropValStr("EntVisible"))
        Assert.Equal("Walls ""A""", vProps.getPropValStr("LayerName"))
    End Sub

    <Fact>
    Public Sub EachKeyReadsItsOwnField()
        Dim vProps As New OOCConfigData.OOCObjectDrawFuncPropA(Nothing, Nothing)
        vProps.setPropVal("PLineDraw1", "False")
        vProps.setPropVal("PLineDraw2", "True")
        vProps.setPropVal("SegHatchVisible1", "False")
        vProps.setPropVal("SegHatchVisible2", "True")
        vProps.setPropVal("DissolveIncludeAttNames", "Typ")
        vProps.setPropVal("DissolveExludeAttNames", "Name")
        vProps.setPropVal("SymbVertexStart_SymbAlignment", "1")
        vProps.setPropVal("SymbVertexEnd_SymbAlignment", "2")
        Assert.Equal("FALSE", vProps.getPropValStr("PLineDraw1"))
        Assert.Equal("TRUE", vProps.getPropValStr("PLineDraw2"))
        Assert.Equal("FALSE", vProps.getPropValStr("SegHatchVisible1"))
        Assert.Equal("TRUE", vProps.getPropValStr("SegHatchVisible2"))
        Assert.Equal("Typ", vProps.getPropValStr("DissolveIncludeAttNames"))
        Assert.Equal("Name", vProps.getPropValStr("DissolveExludeAttNames"))
        Assert.Equal("1", vProps.getPropValStr("SymbVertexStart_SymbAlignment"))
        Assert.Equal("2", vProps.getPropValStr("SymbVertexEnd_SymbAlignment"))
    End Sub

End Class
