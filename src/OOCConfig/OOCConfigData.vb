' Loads the object configuration from the config database into a DataSet and turns its rows into
' keyed Collections: theme types, draw-function and draw-property definitions, display scales,
' display representations, themes and objects. The constructor stores the meta layer and the
' connections. OOCLoadConfig then fills pOOCDS table by table, adds relations and runs the
' OOCInitStructure_ methods in a fixed order, so later builders can use earlier collections
' through Me. Failures are logged through MessageAdd with MsgTypes.OocConfig rather than thrown,
' so a failing row or table is simply missing afterwards. The collections fill WinForms lists,
' combos and trees, and SaveFromUser and saveObjectToDB write changes back through the config
' connection.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Odbc
Imports Microsoft.VisualBasic

Imports TORTERIO.TORTERIOTools
Imports TORTERIO.TORTERIOTools.TORTERIOMeta
Imports TORTERIO.TORTERIOTools.TORTERIOMessaging


Namespace OOCConfig
Partial Public Class OOCConfigData


    '*********************************************************
    ' variables
    '*********************************************************

    Private pDBConn_Config As TORTERIO.TORTERIOTools.ISHDBObject
    ''' <summary>
    ''' Only stored and returned through DBConn_Meta; every read and write in this class goes
    ''' through pDBConn_Config.
    ''' </summary>
    Private pDBConn_Meta As TORTERIO.TORTERIOTools.ISHDBObject
    ''' <summary>
    ''' Meta layer handed to every config-object constructor and to the temp-object and temp-theme
    ''' helpers.
    ''' </summary>
    Private pMeta As TORTERIO.TORTERIOTools.TORTERIOMeta.ConfigDB

    ''' <summary>
    ''' Objects keyed by their ID as text; database rows keep the query's order, with temp objects
    ''' appended after them.
    ''' </summary>
    Private pOOCObjectColl As Collection
    ''' <summary>
    ''' Attribute IDs stored as Integer and keyed by their decimal text, so Contains can test an ID
    ''' by key.
    ''' </summary>
    Private pOOCObjectAttributeIDs As Collection
    ''' <summary>
    ''' Themes from the table plus temp themes; this same instance is assigned to
    ''' OOCThemesTypeConv.ThemeColl and bound by OOCThemesToCombo.
    ''' </summary>
    Private pOOCThemeColl As Collection
    Private pOOCDispScaleColl As Collection
    Private pOOCDispRepColl As Collection
    ''' <summary>
    ''' The three definition collections are keyed by the text of Item("ID") rather than by an ID
    ''' property.
    ''' </summary>
    Private pOOCDefThemeTypeColl As Collection
    Private pOOCDefDrawFuncColl As Collection
    Private pOOCDefDrawPropColl As Collection

    '*********************************************************
    ' create and load
    '*********************************************************

    ''' <summary>
    ''' For host programs: keeps the meta layer and both connections and loads the configuration.
    ''' </summary>
    Public Sub New(ByRef Meta As TORTERIO.TORTERIOTools.TORTERIOMeta.ConfigDB, ByRef DBConn_Config As TORTERIO.TORTERIOTools.ISHDBObject, ByRef DBConn_Meta As TORTERIO.TORTERIOTools.ISHDBObject)
        pMeta = Meta
        pDBConn_Config = DBConn_Config
        pDBConn_Meta = DBConn_Meta
        ' Loading runs inside the constructor, so a new instance is already filled; errors during
        ' loading leave partial collections instead of failing construction.
        OOCLoadConfig()
    End Sub

    ''' <summary>
    ''' Reads the config tables into pOOCDS, relates them and builds the collections in the order
    ''' their setters need them. Objects come parents first, as OOCObjectsToTree requires.
    ''' </summary>
    Private Sub OOCLoadConfig()
        Try
            ' A fresh DataSet on every load, so earlier tables cannot collide with the names added
            ' below.
            pOOCDS = New DataSet
            ' Opened only when needed, but the Finally closes it whenever it is not closed, so a
            ' connection that was already open before the call ends up closed.
            If pDBConn_Config.State <> ConnectionState.Open Then pDBConn_Config.Open()
            ' Objects come from a recursive query. Roots are rows whose ParentID matches no
            ' object, and each child's Path is its parent's Path plus '/' plus its own Sort.
            ' Ordering by Path puts a parent before its descendants, because the parent's Path is
            ' a prefix of theirs: root Sort 'A' gives 'A', and its child with Sort 'B' gives
            ' 'A/B', which sorts after 'A'. Objects whose parent chain never reaches a root are
            ' not returned at all.
            For Each vTable As String() In New String()() {
                New String() {"OOCDef_ThemeTypes", "SELECT * FROM T_OOCDef_ThemeTypes ORDER BY OOCThemeType_ID"},
                New String() {"OOCDef_DrawFunctions", "SELECT * FROM T_OOCDef_DrawFunctions ORDER BY OOCDef_DrawFunc_ID"},
                New String() {"OOCDef_DrawProperties", "SELECT * FROM T_OOCDef_DrawProperties ORDER BY OOCDef_DrawProp_ID"},
                New String() {"OOCDisplayScales", "SELECT * FROM T_OOCDisplayScales ORDER BY OOCDispScale_ID"},
                New String() {"OOCDisplayRepresentations", "SELECT * FROM T_OOCDispReps ORDER BY OOCDispRepr_Sort, OOCDispRepr_ID"},
                New String() {"OOCThemes", "SELECT * FROM T_OOCThemes ORDER BY OOCTheme_Sort, OOCTheme_ID"},
                New String() {"OOCObjects", "WITH RECURSIVE L(ID, Path) AS (SELECT OOCObject_ID, OOCObject_Sort FROM T_OOCObjects WHERE OOCObject_ParentID NOT IN (SELECT OOCObject_ID FROM T_OOCObjects) " &
                                            "UNION ALL SELECT O.OOCObject_ID, L.Path || '/' || O.OOCObject_Sort FROM T_OOCObjects O INNER JOIN L ON O.OOCObject_ParentID = L.ID) " &
                                            "SELECT O.* FROM T_OOCObjects O INNER JOIN L ON O.OOCObject_ID = L.ID ORDER BY L.Path, O.OOCObject_ID"},
                New String() {"OOCObject_Attributes", "SELECT * FROM T_OOCObjects_Attributes ORDER BY OOCOA_Sort, OOCOA_ID"},
                New String() {"OOCObject_DrawFunctions", "SELECT * FROM T_OOCObjects_DrawFunctions ORDER BY OOCObject_ID, OOCODF_DrawOrder, OOCODF_ID"},
                New String() {"OOCObject_DrawFunctionProperties", "SELECT P.*, D.OOCDef_DrawProp_Name FROM T_OOCObjects_DrawFunctionsProperties P " &
                                                                   "INNER JOIN T_OOCDef_DrawProperties D ON P.OOCDef_DrawProp_ID = D.OOCDef_DrawProp_ID ORDER BY P.OOCODFP_ID"}}
                ' vTable(0) becomes the DataTable name that the init methods and getOOCConfigTable
                ' look up; vTable(1) is the query. The draw-function-properties query also joins
                ' in OOCDef_DrawProp_Name, so each property row carries its definition's name.
                Dim vCmd As New ISHDBObject.TORTERIODbCommand(vTable(1), pDBConn_Config)
                Dim vDataTable As New DataTable(vTable(0))
                ' If a query fails here, the Catch is entered, so the remaining tables and all
                ' three relations are never added.
                vDataTable.Load(vCmd.ExecuteReader())
                vCmd.Dispose()
                pOOCDS.Tables.Add(vDataTable)
            Next
            ' Attribute rows with OOCObject_ID 0 are global and have no parent, hence no constraints.
            With pOOCDS
                ' The relation names work with DataRow.GetChildRows: from an object row to its
                ' draw functions and attributes, and from a draw-function row to its properties.
                .Relations.Add("OOCObjectsToDrawFunctions", .Tables("OOCObjects").Columns("OOCObject_ID"), .Tables("OOCObject_DrawFunctions").Columns("OOCObject_ID"), False)
                .Relations.Add("OOCObjectsToAttributes", .Tables("OOCObjects").Columns("OOCObject_ID"), .Tables("OOCObject_Attributes").Columns("OOCObject_ID"), False)
                .Relations.Add("OOCDrawFunctionsToDrawProperties", .Tables("OOCObject_DrawFunctions").Columns("OOCODF_ID"), .Tables("OOCObject_DrawFunctionProperties").Columns("OOCODF_ID"), False)
            End With
        Catch ex As Exception
            ' The error is only logged; execution continues with the init methods on whatever
            ' tables were read.
            MessageAdd("Error loading the OOC configuration", "TORTERIO.OOC.OOCConfigData.OOCLoadConfig", ex, MsgTypes.OocConfig, False, Nothing)
        Finally
            If pDBConn_Config.State <> ConnectionState.Closed Then pDBConn_Config.Close()
        End Try

        ' Definitions, scales, representations and themes are built first, then the global
        ' attribute rows and attribute IDs, and objects last, so the collections an OOCObject
        ' constructor could read through Me already exist.
        OOCInitStructure_OOCDef_ThemeTypes()
        OOCInitStructure_OOCDef_DrawFunctions()
        OOCInitStructure_OOCDef_DrawProperties()
        OOCInitStructure_OOCDispScale()
        OOCInitStructure_OOCDispRep()
        OOCInitStructure_OOCThemes()
        OOCInitStructure_OOCAttributesGlobal()
        OOCInitStructure_OOCObjectAttributeIDs()
        OOCInitStructure_OOCObjects()
    End Sub

    '*********************************************************
    ' create collections
    '*********************************************************

    ''' <summary>
    ''' init struct-collection with oocobjects in test-environ
    ''' </summary>
    Private Sub OOCInitStructure_OOCObjects()

        ' Any failing statement continues at the next one, so this method never throws back into
        ' OOCLoadConfig; errors are detected by checking Err.
        On Error Resume Next

        Dim vLastErrMsgId As Long
        ' Snapshot of the last message ID, so MessagesErrOccured only looks at messages added
        ' for the current row. It is taken again after each row.
        vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)

        ' Clear keeps the existing Collection instance, so references handed out earlier through
        ' OOCObjectColl see the new contents.
        If pOOCObjectColl IsNot Nothing Then
            pOOCObjectColl.Clear()
        Else
            pOOCObjectColl = New Collection
        End If

        For Each vDataRow As DataRow In pOOCDS.Tables("OOCObjects").Rows
            Dim vNewObj As OOCObject
            ' The constructor receives Me, so it can reach the collections built before this
            ' method.
            vNewObj = New OOCObject(pMeta, Me, vDataRow)
            ' A row is only added when no error was raised, an object came back and no new
            ' OocConfig error message was logged since vLastErrMsgId. Err and the snapshot are
            ' reset after each row, so a failing row does not reject the rows after it.
            If (Err.Number = 0) AndAlso (vNewObj IsNot Nothing) AndAlso (Not MessagesErrOccured(vLastErrMsgId)) Then
                ' Collection.Add raises an error on a duplicate key. Under Resume Next that row is
                ' dropped and logged.
                pOOCObjectColl.Add(vNewObj, vNewObj.ID.ToString)
                If Err.Number <> 0 Then MessageAdd("Error reading OOCObject '" & vDataRow.Item("OOCObject_ID").ToString & "'", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCObjects", Err, MsgTypes.OocConfig, False, Nothing)
            Else
                '...Fehlerbehandlung
                MessageAdd("Error reading OOCObject '" & vDataRow.Item("OOCObject_ID").ToString & "'",
                           "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCObjects",
                           Err, MsgTypes.OocConfig, False, Nothing)
            End If
            Err.Clear()
            vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)
        Next

        ' Temp objects go into the same collection after the database rows. The Err check below
        ' covers errors from this call.
        Call OOCObject.addTempOOCObjects(pMeta, Me, pOOCObjectColl)
        If Err.Number <> 0 Then
            '...Fehlerbehandlung
            MessageAdd("Error reading OOCObjects", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCObjects", Err, MsgTypes.OocConfig, False, Nothing)
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' init struct-collection with themes in test-environ
    ''' </summary>
    Private Sub OOCInitStructure_OOCThemes()

        On Error Resume Next

        Dim vLastErrMsgId As Long
        vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)

        If pOOCThemeColl IsNot Nothing Then
            pOOCThemeColl.Clear()
        Else
            pOOCThemeColl = New Collection
        End If

        For Each vDataRow As DataRow In pOOCDS.Tables("OOCThemes").Rows
            Dim vNewObj As OOCTheme
            vNewObj = New OOCTheme(pMeta, Me, vDataRow)
            If (Err.Number = 0) AndAlso (vNewObj IsNot Nothing) AndAlso (Not MessagesErrOccured(vLastErrMsgId)) Then
                pOOCThemeColl.Add(vNewObj, vNewObj.ID.ToString)
                If Err.Number <> 0 Then MessageAdd("Error reading OOCTheme '" & vDataRow.Item("OOCTheme_ID").ToString & "'", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCThemes", Err, MsgTypes.OocConfig, False, Nothing)
            Else
                '...Fehlerbehandlung
                MessageAdd("Error reading OOCTheme '" & vDataRow.Item("OOCTheme_ID").ToString & "'",
                           "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCThemes",
                           Err, MsgTypes.OocConfig, False, Nothing)
            End If
            Err.Clear()
            vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)
        Next

        ' Temp themes are appended after the table rows, and only then is the collection assigned
        ' to OOCThemesTypeConv.ThemeColl, so the converter sees both. Err was cleared after the
        ' last row, so the check below covers just these two statements.
        Call OOCTheme.addTempTheme(pMeta, Me, pOOCThemeColl)
        OOCThemesTypeConv.ThemeColl = pOOCThemeColl
        If Err.Number <> 0 Then
            '...Fehlerbehandlung
            MessageAdd("Error reading OOCThemes", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCThemes", Err, MsgTypes.OocConfig, False, Nothing)
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' init struct-collection
    ''' </summary>
    Private Sub OOCInitStructure_OOCDef_ThemeTypes()

        On Error Resume Next

        Dim vLastErrMsgId As Long
        vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)

        If pOOCDefThemeTypeColl IsNot Nothing Then
            pOOCDefThemeTypeColl.Clear()
        Else
            pOOCDefThemeTypeColl = New Collection
        End If

        For Each vDataRow As DataRow In pOOCDS.Tables("OOCDef_ThemeTypes").Rows
            Dim vNewObj As OOCDefThemeType
            vNewObj = New OOCDefThemeType(pMeta, Me, vDataRow)
            If (Err.Number = 0) AndAlso (vNewObj IsNot Nothing) AndAlso (Not MessagesErrOccured(vLastErrMsgId)) Then
                ' Keyed by Item("ID") converted to String; a duplicate ID makes Add raise, and the
                ' row is logged and left out.
                pOOCDefThemeTypeColl.Add(vNewObj, CType(vNewObj.Item("ID"), String))
                If Err.Number <> 0 Then MessageAdd("Error reading OOCDefThemeType '" & vDataRow.Item("OOCThemeType_ID").ToString & "'", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDef_ThemeTypes", Err, MsgTypes.OocConfig, False, Nothing)
            Else
                '...Fehlerbehandlung
                MessageAdd("Error reading OOCDefThemeType '" & vDataRow.Item("OOCThemeType_ID").ToString & "'",
                           "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDef_ThemeTypes",
                           Err, MsgTypes.OocConfig, False, Nothing)
            End If
            Err.Clear()
            vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)
        Next

        ' Err is cleared after every row, so this check only sees errors raised outside a row's
        ' body, such as while reaching the table's rows.
        If Err.Number <> 0 Then
            '...Fehlerbehandlung
            MessageAdd("Error reading OOCDefThemeTypes", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDef_ThemeTypes", Err, MsgTypes.OocConfig, False, Nothing)
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' initCollection of DefDrawFunctions
    ''' </summary>
    Private Sub OOCInitStructure_OOCDef_DrawFunctions()

        On Error Resume Next

        Dim vLastErrMsgId As Long
        vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)

        If pOOCDefDrawFuncColl IsNot Nothing Then
            pOOCDefDrawFuncColl.Clear()
        Else
            pOOCDefDrawFuncColl = New Collection
        End If

        For Each vDataRow As DataRow In pOOCDS.Tables("OOCDef_DrawFunctions").Rows
            Dim vNewObj As OOCDefDrawFunc
            vNewObj = New OOCDefDrawFunc(pMeta, Me, vDataRow)
            If (Err.Number = 0) AndAlso (vNewObj IsNot Nothing) AndAlso (Not MessagesErrOccured(vLastErrMsgId)) Then
                ' Draw-function definitions keep the OOCDef_DrawFunc_ID order of the load query as
                ' their collection order.
                pOOCDefDrawFuncColl.Add(vNewObj, CType(vNewObj.Item("ID"), String))
                If Err.Number <> 0 Then MessageAdd("Error reading OOCDef_DrawFunction '" & vDataRow.Item("OOCDef_DrawFunc_ID").ToString & "'", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDef_DrawFunctions", Err, MsgTypes.OocConfig, False, Nothing)
            Else
                '...Fehlerbehandlung
                MessageAdd("Error reading OOCDef_DrawFunction '" & vDataRow.Item("OOCDef_DrawFunc_ID").ToString & "'",
                           "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDef_DrawFunctions",
                           Err, MsgTypes.OocConfig, False, Nothing)
            End If
            Err.Clear()
            vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)
        Next

        If Err.Number <> 0 Then
            '...Fehlerbehandlung
            MessageAdd("Error reading OOCDef_DrawFunctions", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDef_DrawFunctions", Err, MsgTypes.OocConfig, False, Nothing)
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' initCollection of DefDrawProperties
    ''' </summary>
    Private Sub OOCInitStructure_OOCDef_DrawProperties()

        On Error Resume Next

        Dim vLastErrMsgId As Long
        vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)

        If pOOCDefDrawPropColl IsNot Nothing Then
            pOOCDefDrawPropColl.Clear()
        Else
            pOOCDefDrawPropColl = New Collection
        End If

        For Each vDataRow As DataRow In pOOCDS.Tables("OOCDef_DrawProperties").Rows
            Dim vNewObj As OOCDefDrawProp
            vNewObj = New OOCDefDrawProp(pMeta, Me, vDataRow)
            If (Err.Number = 0) AndAlso (vNewObj IsNot Nothing) AndAlso (Not MessagesErrOccured(vLastErrMsgId)) Then
                ' Draw-property definitions keyed by Item("ID") text, in OOCDef_DrawProp_ID order.
                pOOCDefDrawPropColl.Add(vNewObj, CType(vNewObj.Item("ID"), String))
                If Err.Number <> 0 Then MessageAdd("Error reading OOCDef_DrawProperty '" & vDataRow.Item("OOCDef_DrawProp_ID").ToString & "'", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDef_DrawProperties", Err, MsgTypes.OocConfig, False, Nothing)
            Else
                '...Fehlerbehandlung
                MessageAdd("Error reading OOCDef_DrawProperty '" & vDataRow.Item("OOCDef_DrawProp_ID").ToString & "'",
                           "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDef_DrawProperties",
                           Err, MsgTypes.OocConfig, False, Nothing)
            End If
            Err.Clear()
            vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)
        Next

        If Err.Number <> 0 Then
            '...Fehlerbehandlung
            MessageAdd("Error reading OOCDef_DrawProperties", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDef_DrawProperties", Err, MsgTypes.OocConfig, False, Nothing)
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Holds the raw tables read by OOCLoadConfig under the names from its query list;
    ''' getOOCConfigTable exposes them by name.
    ''' </summary>
    Private pOOCDS As DataSet
    ''' <summary>
    ''' Set by OOCInitStructure_OOCAttributesGlobal; Nothing when the table has rows but none with
    ''' OOCObject_ID 0.
    ''' </summary>
    Private pOOCAttGlobalRows() As DataRow 'DataRows of global attributes

    ''' <summary>
    ''' Collects attribute rows with OOCObject_ID 0, which belong to no object, into
    ''' pOOCAttGlobalRows. When the table is missing or empty, the field is left untouched; when it
    ''' has rows but none are global, it is set to Nothing. DataTable.Select returns an empty array,
    ''' not Nothing, when nothing matches, so the length test decides.
    ''' </summary>
    Private Sub OOCInitStructure_OOCAttributesGlobal()

        Try
            Dim vDataTab As DataTable = pOOCDS.Tables("OOCObject_Attributes")
            If vDataTab IsNot Nothing AndAlso vDataTab.Rows.Count > 0 Then
                Dim vDataRows() As DataRow
                vDataRows = vDataTab.Select("OOCObject_ID = 0")
                If vDataRows IsNot Nothing AndAlso vDataRows.GetLength(0) > 0 Then
                    pOOCAttGlobalRows = vDataRows
                Else
                    pOOCAttGlobalRows = Nothing
                End If
            End If
        Catch ex As Exception
            MessageAdd("Error evaluating global attributes",
                       "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCAttributesGlobal",
                       Err, MsgTypes.OocConfig, False, Nothing)
            'nicht gelungen, oder keine Global-Attributes gefunden
        End Try

    End Sub

    ''' <summary>
    ''' init struct-collection
    ''' </summary>
    Private Sub OOCInitStructure_OOCObjectAttributeIDs()

        ' Unlike the other builders, there is no per-row Err.Clear here: a failing row is skipped,
        ' Err keeps the latest error, and the check after the loop logs once for all failures.
        On Error Resume Next

        If pOOCObjectAttributeIDs IsNot Nothing Then
            pOOCObjectAttributeIDs.Clear()
        Else
            pOOCObjectAttributeIDs = New Collection
        End If

        For Each vDataRow As DataRow In pOOCDS.Tables("OOCObject_Attributes").Rows
            Dim vNewID As Integer
            ' Val reads the leading number of the text, so '12' gives 12 and non-numeric or empty
            ' text gives 0; the result is keyed by its own decimal text.
            vNewID = CType(Val(vDataRow.Item("OOCOA_ID").ToString), Integer)
            ' A repeated ID makes Add raise a duplicate-key error; under Resume Next that ID
            ' simply stays stored once.
            pOOCObjectAttributeIDs.Add(vNewID, vNewID.ToString)
        Next

        If Err.Number <> 0 Then
            '...Fehlerbehandlung
            MessageAdd("Error reading OOCAttribute-ID", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCObjectAttributes", Err, MsgTypes.OocConfig, False, Nothing)
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' init struct-collection with display scales in test-environ
    ''' </summary>
    Private Sub OOCInitStructure_OOCDispScale()

        On Error Resume Next

        Dim vLastErrMsgId As Long
        vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)

        If pOOCDispScaleColl IsNot Nothing Then
            pOOCDispScaleColl.Clear()
        Else
            pOOCDispScaleColl = New Collection
        End If

        For Each vDataRow As DataRow In pOOCDS.Tables("OOCDisplayScales").Rows
            Dim vNewObj As OOCDispScale

            vNewObj = New OOCDispScale(pMeta, Me, vDataRow)
            If (Err.Number = 0) AndAlso (vNewObj IsNot Nothing) AndAlso (Not MessagesErrOccured(vLastErrMsgId)) Then
                ' Display scales are keyed by the text of Item("ID"), in OOCDispScale_ID order.
                pOOCDispScaleColl.Add(vNewObj, CType(vNewObj.Item("ID"), String))
                If Err.Number <> 0 Then MessageAdd("Error reading OOCDispScale '" & vDataRow.Item("OOCDispScale_ID").ToString & "'", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDispScale", Err, MsgTypes.OocConfig, False, Nothing)
            Else
                '...Fehlerbehandlung
                MessageAdd("Error reading OOCDispScale '" & vDataRow.Item("OOCDispScale_ID").ToString & "'",
                           "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDispScale",
                           Err, MsgTypes.OocConfig, False, Nothing)
            End If
            Err.Clear()
            vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)
        Next

        If Err.Number <> 0 Then
            '...Fehlerbehandlung
            MessageAdd("Error reading OOCDispScales", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDispScale", Err, MsgTypes.OocConfig, False, Nothing)
        End If

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' init struct-collection with datadisplay representations in test-environ
    ''' </summary>
    Private Sub OOCInitStructure_OOCDispRep()

        On Error Resume Next

        Dim vLastErrMsgId As Long
        vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)

        If pOOCDispRepColl IsNot Nothing Then
            pOOCDispRepColl.Clear()
        Else
            pOOCDispRepColl = New Collection
        End If

        For Each vDataRow As DataRow In pOOCDS.Tables("OOCDisplayRepresentations").Rows
            Dim vNewObj As OOCDispRep
            vNewObj = New OOCDispRep(pMeta, Me, vDataRow)
            If (Err.Number = 0) AndAlso (vNewObj IsNot Nothing) AndAlso (Not MessagesErrOccured(vLastErrMsgId)) Then
                ' Representations are keyed by their ID property and kept in OOCDispRepr_Sort,
                ' then ID order from the load query; OOCDispRepsToList shows them in this order.
                pOOCDispRepColl.Add(vNewObj, vNewObj.ID.ToString)
                If Err.Number <> 0 Then MessageAdd("Error reading OOCDispRep '" & vDataRow.Item("OOCDispRepr_ID").ToString & "'", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDispRep", Err, MsgTypes.OocConfig, False, Nothing)
            Else
                '...Fehlerbehandlung
                MessageAdd("Error reading OOCDispRep '" & vDataRow.Item("OOCDispRepr_ID").ToString & "'",
                           "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDispRep",
                           Err, MsgTypes.OocConfig, False, Nothing)
            End If
            Err.Clear()
            vLastErrMsgId = MessagesLastID(MsgTypes.OocConfig)
        Next

        If Err.Number <> 0 Then
            '...Fehlerbehandlung
            MessageAdd("Error reading OOCDispRep", "TORTERIO.OOC.OOCConfigData.OOCInitStructure_OOCDispRep", Err, MsgTypes.OocConfig, False, Nothing)
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Returns a table from pOOCDS by name. For an unknown name it logs a message and returns
    ''' Nothing, so callers must check for Nothing.
    ''' </summary>
    Public Function getOOCConfigTable(ByVal TableName As String) As DataTable
        Dim DataTable As DataTable = Nothing

        Try
            DataTable = pOOCDS.Tables(TableName)
            ' DataTableCollection returns Nothing for an unknown name instead of throwing, so the
            ' throw routes that case into the same Catch and message.
            If DataTable Is Nothing Then Throw New ArgumentException("no table '" & TableName & "'")
        Catch ex As Exception
            MessageAdd("Abgefragte Tabelle '" & TableName & "' existiert nicht",
                       "TORTERIO.OOC.OOCConfig.OOCConfigData.getOOCConfigTable",
                       ex, MsgTypes.OocConfig, False, Nothing)
        End Try

        Return DataTable

    End Function

#Region "Spezielle Funktionen zum Einlesen"
    ''' <summary>
    ''' Darstellungen aus der Config-DB in eine Liste füllen
    ''' </summary>
    ''' <param name="ChkList">zu füllendes CheckedListBox-Element</param>
    ''' <param name="SetChecked">Einträge auf checked oder unchecked setzen</param>
    Public Sub OOCDispRepsToList(ByRef ChkList As System.Windows.Forms.CheckedListBox, ByVal SetChecked As Boolean)
        'ChkList bereinigen
        If ChkList.Items IsNot Nothing AndAlso ChkList.Items.Count > 0 Then
            ChkList.Items.Clear()
        End If

        If pOOCDispRepColl IsNot Nothing AndAlso pOOCDispRepColl.Count > 0 Then
            For Each vDispRepObj As OOCDispRep In pOOCDispRepColl
                ' Items are added in collection order with the given checked state; the text is
                ' each representation's Name, so entries map back to objects only by position or
                ' name.
                ChkList.Items.Add(vDispRepObj.Name, SetChecked)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Themes aus der Config-DB in ein Drop-Down-Feld füllen
    ''' </summary>
    Public Sub OOCThemesToCombo(ByRef ComboBox As System.Windows.Forms.ComboBox)
        ' Clearing DataSource first drops any earlier binding. DisplayMember and ValueMember are
        ' set before the new DataSource, so the box shows each theme's Name and yields its ID as
        ' SelectedValue. With no themes, the box stays unbound.
        ComboBox.DataSource = Nothing
        ComboBox.DisplayMember = "Name"
        ComboBox.ValueMember = "ID"
        If pOOCThemeColl IsNot Nothing AndAlso pOOCThemeColl.Count > 0 Then
            ComboBox.DataSource = pOOCThemeColl
        End If

    End Sub

    ''' <summary>
    ''' Builds tree nodes for the objects in one pass over pOOCObjectColl. An object with ParentID
    ''' -1, or with a parent not in the collection, becomes a root under Nodes; otherwise it goes
    ''' under its parent's Nodes. A single pass works only because each parent precedes its
    ''' children.
    ''' </summary>
    Public Sub OOCObjectsToTree(ByRef Nodes As TreeNodeCollection, _
                                ByVal IncludeDrawFunctions As Boolean, _
                                ByVal IncludeDrawFunctionProperties As Boolean, _
                                ByVal IncludeSelectFunctions As Boolean, _
                                ByVal IncludeAttributes As Boolean, _
                                ByVal ShowAttributesInTooltip As Boolean)
        'Objekte hierarchisch anordnen indem Levels geprüft werden
        'zuerst Root-Objekte anordnen
        'dann alle Objekte, deren Level(N-1) bereits geordnet sind

        'Aus Iterationsgründen MUSS hier die Reihenfolge der Objekte
        'bereits im RÜcklauf bei der DB-abfrage stimmen!

        On Error Resume Next

        If pOOCObjectColl IsNot Nothing AndAlso pOOCObjectColl.Count > 0 Then

            For Each vCurrObj As OOCObject In pOOCObjectColl

                Dim vTemp_ParentNode As OOCObject = Nothing
                ' Contains guards Item, which raises for a missing key; an object whose parent was
                ' dropped during loading therefore lands at root level.
                If vCurrObj.ParentID <> -1 AndAlso pOOCObjectColl.Contains(vCurrObj.ParentID.ToString) Then
                    vTemp_ParentNode = CType(pOOCObjectColl.Item(vCurrObj.ParentID.ToString), OOCObject)
                End If

                If vTemp_ParentNode Is Nothing Then
                    vCurrObj.CreateNode(Nodes, IncludeDrawFunctions, IncludeDrawFunctionProperties, IncludeSelectFunctions, IncludeAttributes, ShowAttributesInTooltip)
                Else

                    'wenn ParentNode vorhanden aber OOCObject selbst hat noch keinen Tree-Node dann kommt es in der Reihenfolge
                    'vor dem Root-Knoten ==> Fehler...
                    If vTemp_ParentNode.Node Is Nothing Then
                        ' A parent without a node either came later in the collection or got no
                        ' node itself; the child is logged and skipped rather than attached.
                        MessageAdd2("OoCObject kommt in Reihenfolge vor dem übergeordneten Knoten, darf nicht sein! OOCObjekt: " & vCurrObj.Name, Nothing, MsgTypes.OocConfig, False, Nothing)
                        Continue For
                    Else
                        vCurrObj.CreateNode(vTemp_ParentNode.Nodes, IncludeDrawFunctions, IncludeDrawFunctionProperties, IncludeSelectFunctions, IncludeAttributes, ShowAttributesInTooltip)
                    End If

                End If

            Next

        End If

        On Error GoTo 0

    End Sub
#End Region

    ''' <summary>
    ''' Derived from DataSource: the piece TORTERIO_StringPart returns for index -1 and the
    ''' directory separator, with '.mdb' or '.SQLite' removed. Removal ignores letter case
    ''' (CompareMethod.Text) and covers all occurrences. The .mdb branch is chosen by an upper-case
    ''' Contains test, and a missing connection gives an empty string.
    ''' </summary>
    Public ReadOnly Property ConfigFileName As String
        Get
            Dim vFileName As String = ""
            If DBConn_Config IsNot Nothing Then
                If DBConn_Config.DataSource.ToUpper.Contains(".MDB") Then
                    vFileName = Replace(TORTERIOString.TORTERIO_StringPart(DBConn_Config.DataSource, -1, IO.Path.DirectorySeparatorChar), ".mdb", "", 1, -1, CompareMethod.Text)
                Else
                    vFileName = Replace(TORTERIOString.TORTERIO_StringPart(DBConn_Config.DataSource, -1, IO.Path.DirectorySeparatorChar), ".SQLite", "", 1, -1, CompareMethod.Text)
                End If
            End If
            Return vFileName
        End Get
    End Property

    Public ReadOnly Property DBConn_Config As TORTERIO.TORTERIOTools.ISHDBObject
        Get
            Return pDBConn_Config
        End Get
    End Property

    Public ReadOnly Property DBConn_Meta As TORTERIO.TORTERIOTools.ISHDBObject
        Get
            Return pDBConn_Meta
        End Get
    End Property

    Public ReadOnly Property DBMeta As TORTERIO.TORTERIOTools.TORTERIOMeta.ConfigDB
        Get
            Return pMeta
        End Get
    End Property

    Public ReadOnly Property OOCObjectColl As Collection
        Get
            Return pOOCObjectColl
        End Get
    End Property

    Public ReadOnly Property OOCThemeColl As Collection
        Get
            Return pOOCThemeColl
        End Get
    End Property

    Public ReadOnly Property OOCDefThemeTypeColl As Collection
        Get
            Return pOOCDefThemeTypeColl
        End Get
    End Property

    Public ReadOnly Property OOCDefDrawFuncColl As Collection
        Get
            Return pOOCDefDrawFuncColl
        End Get
    End Property

    Public ReadOnly Property OOCDefDrawPropColl As Collection
        Get
            Return pOOCDefDrawPropColl
        End Get
    End Property

    Public ReadOnly Property OOCDispScaleColl As Collection
        Get
            Return pOOCDispScaleColl
        End Get
    End Property

    Public ReadOnly Property OOCDispRepColl As Collection
        Get
            Return pOOCDispRepColl
        End Get
    End Property

    Public ReadOnly Property OOCAttGlobalRows As DataRow()
        Get
            Return pOOCAttGlobalRows
        End Get
    End Property

    Public ReadOnly Property OOCObjectAttributeIDs As Collection
        Get
            Return pOOCObjectAttributeIDs
        End Get
    End Property

    ''' <summary>
    ''' Backs up a file-based config database, then saves grid edits through
    ''' SaveDrawFunctionsFromGrid. If the backup fails, nothing is saved and False is returned; with
    ''' no connection it returns True without doing anything.
    ''' </summary>
    Public Function SaveFromUser(ByRef DGV As System.Windows.Forms.DataGridView, ByRef MsgField As System.Windows.Forms.Label) As Boolean
        Dim vResult As Boolean = True

        If pDBConn_Config IsNot Nothing Then
            ' The backup is made only when DataSource ends in .MDB or .SQLITE in any letter case;
            ' other sources go straight to saving without one.
            If pDBConn_Config.DataSource IsNot Nothing AndAlso (pDBConn_Config.DataSource.ToUpper.EndsWith(".MDB") OrElse pDBConn_Config.DataSource.ToUpper.EndsWith(".SQLITE")) Then
                Try
                    ' CopyFile does not overwrite by default, so the previous .bak is deleted
                    ' first; only one backup generation is kept.
                    If FileIO.FileSystem.FileExists(pDBConn_Config.DataSource & ".bak") Then
                        My.Computer.FileSystem.DeleteFile(pDBConn_Config.DataSource & ".bak")
                    End If
                    My.Computer.FileSystem.CopyFile(pDBConn_Config.DataSource, pDBConn_Config.DataSource & ".bak")
                Catch ex As Exception
                    MessageAdd("Fehler beim Sichern (Backup) der Datenbank, Sicherung abgebrochen",
                               "TORTERIO.OOC.OOCConfig.OOCConfigData.SaveFromUser",
                               ex, MsgTypes.OocConfig, False, Nothing)
                    vResult = False
                End Try
            End If

            If vResult Then
                vResult = SaveDrawFunctionsFromGrid(DGV, MsgField)
            End If
        End If

        Return vResult
    End Function

    ''' <summary>
    ''' Inserts one object row and adds the object to pOOCObjectColl only if the insert affected at
    ''' least one row, so the collection mirrors the table. It logs and returns False when the
    ''' insert affects nothing or throws.
    ''' </summary>
    Friend Function saveObjectToDB(ByRef newObj As OOCObject) As Boolean
        Dim vResult As Boolean = True
        Dim vCmd As ISHDBObject.TORTERIODbCommand = Nothing

        Try
            If pDBConn_Config.State <> ConnectionState.Open Then
                pDBConn_Config.Open()
            End If

            Dim vSQL As String = "INSERT INTO T_OOCObjects ("
            vSQL &= "OOCObject_ID,OOCObject_ParentID,OOCObject_Name,OOCObject_Descr,OOCObject_Sort,OOCObject_OK,OOCTheme_ID,OOCObject_IsActive,OOCObject_HoldsSubObjectsSameTheme,OOCObject_HoldsSubObjectsOtherThemes"
            vSQL &= ") VALUES ("
            vSQL = vSQL & newObj.ID.ToString & ","
            vSQL = vSQL & newObj.ParentID.ToString & ","
            ' Text values are enclosed in double quotes with embedded quotes doubled, so Name Pump
            ' "A" becomes "Pump ""A"""; numeric IDs are written unquoted.
            vSQL = vSQL & """" & Replace(newObj.Name, """", """""") & ""","
            vSQL = vSQL & """" & Replace(newObj.Description, """", """""") & ""","
            vSQL = vSQL & """" & Replace(newObj.Sort, """", """""") & ""","
            ' OOCObject_OK is always written as True; the other boolean columns get
            ' Boolean.ToString text, True or False.
            vSQL = vSQL & True.ToString & ","
            vSQL = vSQL & newObj.ThemeVID.ToString & ","
            vSQL = vSQL & newObj.IsActive.ToString & ","
            vSQL = vSQL & newObj.HoldsSubObjectsSameTheme.ToString & ","
            vSQL &= newObj.HoldsSubObjectsOtherThemes.ToString
            vSQL &= ")"

            vCmd = New ISHDBObject.TORTERIODbCommand(vSQL, pDBConn_Config)
            If vCmd.ExecuteNonQuery() > 0 Then
                ' Collection.Add raises on a duplicate ID key; that lands in the Catch, and the
                ' method returns False.
                pOOCObjectColl.Add(newObj, newObj.ID.ToString)
            Else
                MessageAdd("Fehler beim Sichern des OoC-Objects in der Datenbank, Sicherung abgebrochen",
                           "TORTERIO.OOC.OOCConfig.OOCConfigData.saveObjectToDB",
                           Nothing, MsgTypes.OocConfig, False, Nothing)
                vResult = False
            End If
        Catch ex As Exception
            MessageAdd("Fehler beim Sichern des OoC-Objects in der Datenbank, Sicherung abgebrochen",
                       "TORTERIO.OOC.OOCConfig.OOCConfigData.saveObjectToDB",
                       ex, MsgTypes.OocConfig, False, Nothing)
            vResult = False
        Finally
            ' Close errors are swallowed so they cannot replace the result; the connection is
            ' closed even if it was open before the call.
            If pDBConn_Config.State <> ConnectionState.Closed Then
                Try
                    pDBConn_Config.Close()
                Catch ex As Exception
                End Try
            End If
        End Try

        Return vResult
    End Function

End Class
End Namespace
