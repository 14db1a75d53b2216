<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests in this assembly run one at a time, because of the attribute above. HostCallTests compare
''' IDs from the one shared message log, so a test running alongside could log a message between the
''' two reads.
''' </summary>
Public Class DrawFuncPropTests

    <Fact>
    Public Sub StoredPropertyTextReadsBackAsText()
        Dim vProps As New OOCConfigData.OOCObjectDrawFuncPropA(Nothing, Nothing)
        vProps.setPropVal("Width", "2,5")
        vProps.setPropVal("EntVisible", "False")
        vProps.setPropVal("LayerName", "Walls ""A""")
        ' The comma text must be taken as 2.5 and come back in the current culture's format, so an
        ' English culture reads "2.5". Boolean text comes back upper-cased. The doubled quotes of
        ' the VB literal are a single quote character, and it must be kept.
        Assert.Equal((2.5).ToString, vProps.getPropValStr("Width"))
        Assert.Equal("FALSE", vProps.getPropValStr("EntVisible"))
        Assert.Equal("Walls ""A""", vProps.getPropValStr("LayerName"))
    End Sub

    <Fact>
    Public Sub EachKeyReadsItsOwnField()
        Dim vProps As New OOCConfigData.OOCObjectDrawFuncPropA(Nothing, Nothing)
        ' Keys that differ only by a digit, Start/End or Include/Exlude get distinct values, so a
        ' key wired to its partner's field makes one of each pair fail.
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

    <Fact>
    Public Sub AnEmptyTrueColourStaysEmpty()
        ' the grid writes back the empty colour that a true colour of -1 (layer setting) shows as
        Dim vConfig As OOCConfigData = Sample.Load()
        Dim vCount As Integer = 0
        For Each vDef As OOCConfigData.OOCDefDrawFunc In vConfig.OOCDefDrawFuncColl
            ' Each definition in turn is set on a fresh draw function of object 11, and
            ' definitions that give no property subtype are skipped.
            Dim vFunc As New OOCConfigData.OOCObjectDrawFunc(CType(vConfig.OOCObjectColl("11"), OOCConfigData.OOCObject))
            vFunc.DefDrawFuncVID = CInt(vDef("ID"))
            Dim vSubType As Object = vFunc.OOCDrawFuncPropsSubType
            If vSubType Is Nothing Then Continue For
            For Each vProp As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(vSubType)
                If vProp.PropertyType Is GetType(Color) AndAlso Not vProp.IsReadOnly Then
                    ' Red is written first, so writing Empty changes a set colour instead of
                    ' repeating the starting value.
                    vProp.SetValue(vSubType, Color.Red)
                    vProp.SetValue(vSubType, Color.Empty)
                    Assert.Equal(Color.Empty, vProp.GetValue(vSubType))
                    vCount += 1
                End If
            Next
        Next
        ' More than 8 writable colour properties must be found across all definitions, so the loop
        ' cannot pass by meeting none.
        Assert.True(vCount > 8)
    End Sub

End Class
