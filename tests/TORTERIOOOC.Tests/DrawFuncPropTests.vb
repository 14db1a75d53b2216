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

End Class
