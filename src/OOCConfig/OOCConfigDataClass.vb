' Saves the draw-function grid back to the database and defines the element classes of the OOC
' configuration that the grid and tree show. The save runs in two stages on one transaction. First
' both tables are emptied, then one row is inserted per assigned grid cell, plus property rows
' found by reflection against a default property instance. Element objects get their values from a
' DataRow through myNew and MetaConfig, and they resolve IDs to other elements through collections
' on the owning OOCConfigData. myFinalize drops those links again. A shared StringConverter maps
' theme IDs to display texts for property grids.
Imports System.ComponentModel
Imports TORTERIO.TORTERIOTools
Imports TORTERIO.TORTERIOTools.TORTERIOMeta
Imports TORTERIO.TORTERIOTools.ISHDBObject


Namespace OOCConfig

    Partial Public Class OOCConfigData



#Region "Save from GRID"


        ''' <summary>
        ''' Rewrites T_OOCObjects_DrawFunctions and T_OOCObjects_DrawFunctionsProperties from the
        ''' grid, all in one transaction, the deletes included. Header rows mark the start of an
        ''' object. Each other row writes one draw function per assigned display-representation
        ''' column, plus its changed properties. Every row must be bound to an OOCGridLine; the
        ''' cast sits outside the row Try, so a failing cast leaves the method without a commit. A
        ''' failing row is logged, ends the save and returns False, and nothing is committed.
        ''' </summary>
        Private Function SaveDrawFunctionsFromGrid(ByRef DGV As DataGridView,
                                        ByRef MsgField As Label) As Boolean

            ' ret starts False and stays False if the delete stage fails, which skips the whole
            ' insert stage below.
            Dim ret As Boolean = False

            ' cmdTemp is reused for every statement. ODFTrans is shared by the deletes and all
            ' inserts, so one commit or one dispose decides the fate of the whole save.
            Dim cmdTemp As ISHDBObject.TORTERIODbCommand = Nothing
            Dim ODFTrans As ISHDBObject.TORTERIODbTransaction = Nothing

            ' This Try covers only opening the connection, starting the transaction and the two
            ' deletes. The insert stage has its own Try for each row.
            Try

                ' open db connection of not open
                If pDBConn_Config.State <> ConnectionState.Open Then pDBConn_Config.Open()

                ' transaction start
                ODFTrans = New ISHDBObject.TORTERIODbTransaction(pDBConn_Config)

                ' delete all rows of DB-Tables (RestartIDs)
                cmdTemp = New ISHDBObject.TORTERIODbCommand("DELETE * FROM T_OOCObjects_DrawFunctions", pDBConn_Config, ODFTrans)
                ' Both tables are emptied before the rewrite, so the whole grid is saved each
                ' time, not only the changes. The deletes run on ODFTrans and take effect only
                ' with the later commit.
                cmdTemp.ExecuteNonQuery()
                ' Draw functions and their properties are both emptied, so no property row can
                ' keep pointing at an old draw function ID.
                cmdTemp = New ISHDBObject.TORTERIODbCommand("DELETE * FROM T_OOCObjects_DrawFunctionsProperties", pDBConn_Config, ODFTrans)
                cmdTemp.ExecuteNonQuery()

                ret = True

            Catch ex As Exception

                ' A failure in the delete stage is logged here, ret stays False, and the method
                ' returns without touching any grid row.
                TORTERIOMessaging.MessageAdd("Fehler beim Sichern (Backup) der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.SaveDrawFunctionsFromGrid", ex)
                ret = False
                ' The transaction is disposed without a commit, the same way as at the end of a
                ' failed insert stage.
                If ODFTrans IsNot Nothing Then ODFTrans.Dispose()

            End Try

            ' The insert stage runs only after both deletes succeeded inside the open transaction.
            If ret Then

                '--- IDs 
                Dim LineCount As Integer = 0
                ' DrawFuncID and DrawFuncPropID restart at 1 after the delete and are increased
                ' before each insert, so the first IDs written are 2.
                Dim DrawFuncID As Integer = 1
                Dim DrawFuncPropID As Integer = 1
                ' OrderCountAscii is the per-object draw order text. A header sets it to "A", and
                ' each data row advances it before use, so the rows under a header get "B", "C"
                ' and so on. The first grid row must be a header: with the initial empty string
                ' CountAscii throws, and that ends the save.
                Dim OrderCountAscii As String = ""


                '--------------------------------------------------------

                Dim SQLDrawFuncTemplate As String
                ' Both templates carry the placeholder XXVALXX, which is replaced by a
                ' comma-separated literal value list built for each insert, in the column order
                ' given here.
                Dim SQLDrawFuncPropTemplate As String

                '   ODF
                SQLDrawFuncTemplate = "INSERT INTO T_OOCObjects_DrawFunctions (OOCODF_ID," +
                                                        "OOCODF_Descr," +
                                                        "OOCODF_DrawOrder," +
                                                        "OOCODF_IsAnnotation," +
                                                        "OOCObject_ID," +
                                                        "OOCDispRepr_ID," +
                                                        "OOCDef_DrawFunc_ID," +
                                                        "OOCODF_IsActive" +
                                                        ") VALUES (XXVALXX)"

                '    ODF_Prop
                SQLDrawFuncPropTemplate = "INSERT INTO T_OOCObjects_DrawFunctionsProperties (OOCODFP_ID," +
                                                        "OOCODF_ID," +
                                                        "OOCODFP_Value," +
                                                        "OOCODFP_Descr," +
                                                        "OOCDef_DrawProp_ID," +
                                                        "OOCODFP_IsActive" +
                                                        ") VALUES (XXVALXX)"


                '--- Type ODF_PropA
                Dim T_PRA As Type = GetType(OOCObjectDrawFuncPropA)
                '--- INstance ODF_PropA
                Dim ODFPROPA As New OOCObjectDrawFuncPropA(Me, Nothing)

                '------------------------------------------------------------


                ' by DGV-Line 
                For Each tempRow As DataGridViewRow In DGV.Rows

                    ' Every row needs a non-null value in column 1, because this ToString runs
                    ' outside the row Try and a failure here would leave the method uncaught.
                    Dim LineText As String = tempRow.Cells(1).Value.ToString

                    ' LineCount counts all rows, headers included, and only drives the status text
                    ' every 10th row. DoEvents repaints the label, but it also processes pending
                    ' user input while the save runs.
                    LineCount += 1
                    If LineCount Mod 10 = 0 Then

                        ' Statuszeilenupdate
                        MsgField.Text = "Save Line " & CStr(LineCount)

                        ' Rückmeldung für Benutzer
                        Application.DoEvents()

                    End If


                    '----------------------

                    'Kopfdaten speichern
                    Dim CDGrid As OOCGridLine = DirectCast(tempRow.DataBoundItem, OOCGridLine)

                    '------------------------------------------

                    If CDGrid.IsHeader Then

                        ' A header row writes nothing itself. It only restarts the draw order for
                        ' the object rows that follow it.
                        OrderCountAscii = "A"   ' reset ord

                    Else

                        ' Any exception in this Try (a cast, a missing ID, a failed insert) ends
                        ' the whole save. Errors inside the per-property Try further down are
                        ' swallowed instead.
                        Try

                            ' count ascii counter
                            OrderCountAscii = CountAscii(OrderCountAscii)

                            ' Zeile Komponenten saven
                            For i = 2 To DGV.Columns.Count - 1

                                Dim DispRep As OOCDispRep = CType(DGV.Columns(i).Tag, OOCDispRep)
                                ' The grid line is indexed by a built name, e.g. DispRep ID 7
                                ' gives "DispRepName_7Obj". TryCast yields Nothing for an empty
                                ' cell or a non-draw-function value, and such cells are skipped.
                                Dim ODF As OOCObjectDrawFunc = TryCast(CDGrid(("DispRepName_" + DispRep.ID.ToString) + "Obj"), OOCObjectDrawFunc)

                                '  Wenn die Zelle eine ODF-Zuordnung enthält
                                If ODF IsNot Nothing Then
                                    'ODF where created
                                    DrawFuncID += 1

                                    ' build sql fromt templates
                                    Dim WorkSQL As String = SQLDrawFuncTemplate.Replace("XXVALXX", DrawFuncID.ToString + "," +
                                                                                         "'" + Replace(ODF.Description, "'", "''") + "'," +
                                                                                         "'" + OrderCountAscii + "'," +
                                                                                         CStr(ODF.IsAnnotation) + "," +
                                                                                         ODF.OOCObject.ID.ToString + "," +
                                                                                         DispRep.ID.ToString + "," +
                                                                                         CStr(ODF.DefDrawFuncVID) + "," +
                                                                                         "true"
                                                                                         )

                                    ' The VALUES list is built from the ID just increased, the
                                    ' description with single quotes doubled, the draw order
                                    ' letter in quotes, CStr of IsAnnotation ("True"/"False"),
                                    ' object ID, display representation ID, definition ID and
                                    ' true. Example: ID 2, order "B", DispRep 7 gives
                                    ' (2,'…','B',False,…,7,…,true).
                                    cmdTemp = New TORTERIODbCommand(WorkSQL, pDBConn_Config, ODFTrans)

                                    cmdTemp.ExecuteNonQuery()
                                    ' Each command is disposed right after use, because cmdTemp is
                                    ' reassigned for the next statement.
                                    cmdTemp.Dispose()
                                    cmdTemp = Nothing

                                    'Property eines Objektes auslesen und als String zurückliefern

                                    For Each ComPrp As OOCDefDrawProp In OOCDefDrawPropColl

                                        ' This Try only covers one property. If the name is
                                        ' missing on the default instance, GetProperty returns
                                        ' Nothing and GetValue throws; a Nothing value throws on
                                        ' ToString. Either way the property is skipped silently
                                        ' and the save goes on with the next one.
                                        Try

                                            '---------------------
                                            'property of the A
                                            Dim ValA As String = (T_PRA.GetProperty(ComPrp.Item("Name").ToString)).GetValue(ODFPROPA, Nothing).ToString


                                            '---------------------
                                            'Test property of B

                                            ' object of SubType leer -> nothing, reset all
                                            If ODF.OOCDrawFuncPropsSubType IsNot Nothing Then


                                                ' The subtype is looked up by the same property name
                                                ' as the baseline. If it has no such property, PIObj
                                                ' is Nothing and no row is written for it.
                                                Dim workSubType = ODF.OOCDrawFuncPropsSubType
                                                Dim PIObj As Reflection.PropertyInfo = workSubType.GetType().GetProperty(ComPrp.Item("Name").ToString)

                                                ' ValB is the raw ToString of the subtype value.
                                                ' Only colors are converted below; numbers and
                                                ' booleans go in as their text.
                                                If PIObj IsNot Nothing Then
                                                    'mit refelection den Wert des Property des ODFPRPSUB holen
                                                    Dim ValB As String = PIObj.GetValue(ODF.OOCDrawFuncPropsSubType, Nothing).ToString

                                                    '--- Chg Farbe if used
                                                    If ValB = "Color [Empty]" Then

                                                        ' An unset Color prints as "Color [Empty]" and is
                                                        ' stored as -1.
                                                        ValB = "-1"

                                                    ElseIf ValB Like "Color *A=*R=*B=*" Then

                                                        ' A color in ARGB form is read again as a Color and
                                                        ' packed as R*65536 + G*256 + B, without alpha.
                                                        ' Example: R=255, G=128, B=0 gives 16711680 + 32768
                                                        ' + 0 = 16744448. Named colors such as "Color [Red]"
                                                        ' do not match the pattern and are stored as text.
                                                        Dim Farbe As Color = CType(PIObj.GetValue(ODF.OOCDrawFuncPropsSubType, Nothing), Color)
                                                        ValB = (Farbe.R * 256 * 256 + Farbe.G * 256 + Farbe.B).ToString

                                                    End If


                                                    '--- Change Text for SQL
                                                    If ValB.IndexOf("'"c) >= 0 Then ValB = Replace(ValB, "'", "''")
                                                    ' Single quotes are doubled because the value goes
                                                    ' into a quoted SQL literal. Double quotes are
                                                    ' doubled as well before the compare with ValA.
                                                    If ValB.IndexOf(""""c) >= 0 Then ValB = Replace(ValB, """", """""")

                                                    'A and B compare -----------------------------------------------------------

                                                    If ValA <> ValB OrElse (PIObj.Name = "DrawOrderFinal") Then
                                                        'ODF_PRA where created
                                                        DrawFuncPropID += 1

                                                        ' A property row is written only when the subtype
                                                        ' value differs from ValA, which comes from the
                                                        ' fresh default instance ODFPROPA, or for
                                                        ' DrawOrderFinal, which is always written. So the
                                                        ' table holds only deviations from the defaults,
                                                        ' plus the final draw order. DrawFuncID here is the ID
                                                        ' of the draw function inserted just above, and it
                                                        ' links this row to it.
                                                        Dim WorkSQL_PRA As String = SQLDrawFuncPropTemplate.Replace("XXVALXX", DrawFuncPropID.ToString + "," +
                                                                                                             DrawFuncID.ToString + "," +
                                                                                                             "'" + ValB + "'," +
                                                                                                             "'" + Replace(ODF.Description, "'", "''") + "'," +
                                                                                                             CStr(CInt(ComPrp.Item("ID"))) + "," +
                                                                                                             "true"
                                                                                                             )

                                                        ' The property row runs on the same transaction, so
                                                        ' it disappears together with its draw function if
                                                        ' the save fails later.
                                                        cmdTemp = New TORTERIODbCommand(WorkSQL_PRA, pDBConn_Config, ODFTrans)
                                                        cmdTemp.ExecuteNonQuery()
                                                        cmdTemp.Dispose()
                                                        cmdTemp = Nothing

                                                    End If

                                                End If

                                            End If ' If ODF.OOCDrawFuncPropsSubType IsNot Nothing Then

                                        Catch ex As Exception
                                            'Was kommen kann ist nicht existierende Objekt Properties

                                        End Try

                                    Next


                                End If

                            Next


                            ' ret is set again for each data row that finished without an
                            ' exception, so after the loop it is True only if no row failed.
                            ret = True


                        Catch ex As Exception

                            ' A failing row is logged with the draw-function message. Rows already
                            ' inserted stay uncommitted.
                            TORTERIOMessaging.MessageAdd("Fehler beim Sichern der Datenbank (DrawFunc), Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.SaveDrawFunctionsFromGrid", ex)
                            ret = False
                            ' Exit For leaves the row loop at once. ret is False, so the
                            ' transaction below is disposed without a commit.
                            Exit For

                        End Try

                    End If

                Next ' next Line


                'save the end
                MsgField.Text = "Save Cache to datebase "
                ' DoEvents lets the label repaint before the commit, which may take a while.
                Application.DoEvents()


                ' ODFTrans is always set at this point, because the insert stage only runs after
                ' the delete stage created it.
                If ODFTrans IsNot Nothing Then
                    'commit when every row was saved, else Dispose rolls the transaction back
                    If ret Then ODFTrans.Commit()
                    ODFTrans.Dispose()
                    ' Clearing the reference prevents a second dispose if this code is extended.
                    ODFTrans = Nothing
                End If


            End If

            ' True means both deletes and every data row succeeded and were committed. False means
            ' nothing from this call was committed.
            Return ret

        End Function

        ''' <summary>
        ''' Advances a draw order text by raising its last character by one. If the text ends in Z
        ''' or z, it appends "A" instead, so the order keeps growing as text: "A" to "B", "Y" to
        ''' "Z", "Z" to "ZA", "ZA" to "ZB". An empty input makes Substring get length -1 and throw.
        ''' </summary>
        Private Function CountAscii(SourceStr As String) As String

            ' type processing
            If SourceStr.ToUpper.EndsWith("Z") Then
                Return SourceStr + "A"
            Else
                Return SourceStr.Substring(0, SourceStr.Length - 1) + Chr(Asc(Right(SourceStr, 1)) + 1).ToString
            End If


        End Function


        ''' <summary>
        ''' Shows ErrMsg in a modal message box. Being Shared and Friend, it can be called from the
        ''' nested element classes without an instance.
        ''' </summary>
        Friend Shared Sub PropErr(ErrMsg As String)
            MsgBox(ErrMsg)
        End Sub


#End Region


        ''' <summary>
        ''' Base of the configuration elements. It holds ID, name, description and the
        ''' new/changed/erased flags, plus links to the tree node, source DataRow, MetaConfig and
        ''' owning OOCConfigData. myNew sets these links and myFinalize clears them.
        ''' </summary>
        Public Class OOCBaseClass

            ''' <summary>
            ''' pID is the element's key. Collections on OOCConfigData are looked up by its text
            ''' form, e.g. ID 12 gives key "12".
            ''' </summary>
            Private pID As Integer
            Private pName As String = ""
            Private pDescription As String = ""
            ''' <summary>
            ''' The three flags start False and are only set by callers. No code shown here clears
            ''' them.
            ''' </summary>
            Private pIsNew As Boolean = False
            Private pIsChanged As Boolean = False
            Private pIsErased As Boolean = False


            ' Internal Properties
            Friend pNode As TreeNode
            ''' <summary>
            ''' These links are Friend so that nested classes can set them directly, as addTempTheme
            ''' does without going through myNew.
            ''' </summary>
            Friend pRow As DataRow
            Friend pMetaConfig As ConfigDB
            Friend pOOCConfigData As OOCConfigData


            ''' <summary>
            ''' A parameterless instance has no OOCConfigData. Properties that look up other
            ''' elements through OOCConfigData throw until it is set.
            ''' </summary>
            Public Sub New()

            End Sub

            ''' <summary>
            ''' Stores the links first and then lets MetaConfig fill DestClass from Row, using
            ''' DBName and ClassName to select the mapping and the config connection. OOCConfigData
            ''' must not be Nothing, because its DBConn_Config is read for the fill.
            ''' </summary>
            Public Sub myNew(ByRef DestClass As Object,
                             DBName As String,
                              ClassName As String,
                             ByRef MetaConfig As ConfigDB,
                             ByRef OOCConfigData As OOCConfigData,
                             Row As DataRow)

                pMetaConfig = MetaConfig
                pOOCConfigData = OOCConfigData
                pRow = Row

                MetaConfig.PropertiesFillValues(DestClass, DBName, ClassName, Row, OOCConfigData.DBConn_Config)

            End Sub

            ''' <summary>
            ''' Dropping node, row, MetaConfig and owner breaks the links between element, tree and
            ''' data set. After this call Name no longer updates a node, and lookups through
            ''' OOCConfigData throw.
            ''' </summary>
            Public Sub myFinalize()

                pNode = Nothing
                pRow = Nothing
                pMetaConfig = Nothing
                pOOCConfigData = Nothing

            End Sub


#Region "Public Properties"

            ''' <summary>
            ''' The attributes drive how the property appears in a PropertyGrid: label, help text
            ''' and category.
            ''' </summary>
            <DisplayName("ID"),
            Description("eindeutige ID des Elements"),
            Category("Basis")>
            Public Property ID As Integer
                Get
                    Return pID
                End Get
                Set(ByVal value As Integer)
                    pID = value
                End Set
            End Property


            <DisplayName("Name"),
            Description("Bezeichnung des Elements"),
            Category("Basis")>
            Public Property Name As String
                Get
                    Return pName
                End Get
                Set(ByVal value As String)
                    ' The setter also renames the attached tree node, so grid edits show up in the
                    ' tree at once. Without a node only the field changes.
                    pName = value
                    If Node IsNot Nothing Then
                        Node.Text = value
                    End If

                End Set
            End Property


            <DisplayName("Beschreibung"),
            Description("Beschreibung des Elements"),
            Category("Basis")>
            Public Property Description As String
                Get
                    Return pDescription
                End Get
                Set(ByVal value As String)
                    pDescription = value
                End Set
            End Property


            ''' <summary>
            ''' Browsable(False) hides the state flags and links below from the PropertyGrid. Code
            ''' can still read and set them.
            ''' </summary>
            <Browsable(False)>
            Public Property IsNew As Boolean
                Get
                    Return pIsNew
                End Get
                Set(ByVal value As Boolean)
                    pIsNew = value
                End Set
            End Property


            <Browsable(False)>
            Public Property IsChanged As Boolean
                Get
                    Return pIsChanged
                End Get
                Set(ByVal value As Boolean)
                    pIsChanged = value
                End Set
            End Property


            <Browsable(False)>
            Public Property IsErased As Boolean
                Get
                    Return pIsErased
                End Get
                Set(ByVal value As Boolean)
                    pIsErased = value
                End Set
            End Property

            <Browsable(False)>
            Public ReadOnly Property OOCConfigData As OOCConfigData
                Get
                    Return pOOCConfigData
                End Get
            End Property

            <Browsable(False)>
            Public ReadOnly Property MetaConfig As ConfigDB
                Get
                    Return pMetaConfig
                End Get
            End Property

            <Browsable(False)>
            Public ReadOnly Property Row As DataRow
                Get
                    Return pRow
                End Get
            End Property

            <Browsable(False)>
            Public ReadOnly Property Node As TreeNode
                Get
                    Return pNode
                End Get
            End Property

            ''' <summary>
            ''' Nodes is Nothing, not an empty collection, while the element has no tree node, so
            ''' callers must check before iterating.
            ''' </summary>
            <Browsable(False)>
            Public ReadOnly Property Nodes As TreeNodeCollection
                Get
                    If pNode Is Nothing Then
                        Return Nothing
                    Else
                        Return pNode.Nodes
                    End If

                End Get
            End Property

#End Region

        End Class

        Partial Public Class OOCTheme
            Inherits OOCBaseClass

            ' Visibles
            Private pGroup As String = ""
            Private pOOCLayerName As String = ""
            Private pSort As String = ""
            ''' <summary>
            ''' The ID references start at -1, which matches no element as long as no collection
            ''' holds a key "-1".
            ''' </summary>
            Private pDefThemeTypeVID As Integer = -1
            Private pDefaultObjectVID As Integer = -1
            Private pSendGeomDrawToThemeID As Integer = -1
            ''' <summary>
            ''' Cached theme type, kept in step with pDefThemeTypeVID by that property's setter.
            ''' </summary>
            Private pOOCDefThemeType As OOCConfigData.OOCDefThemeType


            ' Temp themes are not shown in the config grid
            Private pShowInConfigGrid As Boolean = True
            Private pIsTempTheme As Boolean = False

            ' Themes are GIS controlled unless set otherwise
            Private pIsGisControlled As Boolean = True
            ''' <summary>
            ''' One shared temp polygon theme for all instances. addTempTheme replaces it on each
            ''' call.
            ''' </summary>
            Private Shared pTempThemePoly As OOCConfigData.OOCTheme = Nothing


            Public Sub New()

            End Sub

            ''' <summary>
            ''' Sets only the owner. MetaConfig and Row stay Nothing, but owner lookups such as
            ''' DefaultObject already work.
            ''' </summary>
            Public Sub New(ByRef OOCConfigData As OOCConfigData)
                pOOCConfigData = OOCConfigData
            End Sub

            ''' <summary>
            ''' A failing fill is logged and the constructor still returns, leaving the theme with
            ''' the values set before the error and its defaults.
            ''' </summary>
            Public Sub New(ByRef MetaConfig As ConfigDB,
                           ByRef OOCConfigData As OOCConfigData,
                           Row As DataRow)

                Try

                    myNew(Me, "OOCConfig", "OOCTheme", MetaConfig, OOCConfigData, Row)

                Catch ex As Exception
                    TORTERIOMessaging.MessageAdd("Error creating OOCTheme", "TORTERIO.OOC.OOCConfigData.OOCTheme.New", ex)
                End Try

            End Sub

            ''' <summary>
            ''' On Error Resume Next skips any failing statement, so the base links are cleared even
            ''' if an earlier step fails.
            ''' </summary>
            Public Sub myFinalize()

                On Error Resume Next

                pOOCDefThemeType = Nothing

                MyBase.myFinalize()

                On Error GoTo 0
            End Sub

#Region "Public Properties"


            ''' <summary>
            ''' The remaining Details properties are plain fields shown in the PropertyGrid. Only
            ''' DefThemeTypeVID has a side effect in its setter.
            ''' </summary>
            <DisplayName("Gruppe"),
            Description("Gruppe, zu der dieses OOCTheme angehört"),
            Category("Details")>
            Public Property Group As String
                Get
                    Return pGroup
                End Get
                Set(ByVal value As String)
                    pGroup = value
                End Set
            End Property


            <DisplayName("OOCLayerName"),
            Description("Layername, auf welchem die OOC-Geometrieelemente angelegt werden (OoC-Attribute zulässig)"),
            Category("Details")>
            Public Property OOCLayerName As String
                Get
                    Return pOOCLayerName
                End Get
                Set(ByVal value As String)
                    pOOCLayerName = value
                End Set
            End Property


            <DisplayName("Sort"),
            Description("String für Sortierung in der Anzeige"),
            Category("Details")>
            Public Property Sort As String
                Get
                    Return pSort
                End Get
                Set(ByVal value As String)
                    pSort = value
                End Set
            End Property


            <DisplayName("DefaultObjectVID"),
            Description("Vorgabe OOCObject (Verweis-ID) für 'entwidmen' oder 'leer' zuweisen"),
            Category("Details")>
            Public Property DefaultObjectVID As Integer
                Get
                    Return pDefaultObjectVID
                End Get
                Set(ByVal value As Integer)
                    pDefaultObjectVID = value
                End Set


            End Property


            ''' <summary>
            ''' Resolves pDefaultObjectVID through OOCConfigData.OOCObjectColl by its text key. It
            ''' returns Nothing when the key is absent, e.g. for the default -1, and throws if the
            ''' owner is Nothing.
            ''' </summary>
            <DisplayName("DefaultObject"),
            Description("Vorgabe OOCObject für 'entwidmen' oder 'leer' zuweisen"),
            Category("Details")>
            Public ReadOnly Property DefaultObject As OOCObject
                Get

                    If OOCConfigData.OOCObjectColl.Contains(pDefaultObjectVID.ToString) Then
                        Return CType(OOCConfigData.OOCObjectColl.Item(pDefaultObjectVID.ToString), OOCObject)
                    Else
                        Return Nothing
                    End If

                End Get
            End Property


            ''' <summary>
            ''' The setter stores the ID and refreshes the cached OOCDefThemeType. Setting it before
            ''' the theme type collection holds that key caches Nothing, and the cache stays Nothing
            ''' until the property is set again.
            ''' </summary>
            <DisplayName("ThemeTypeVID"),
            Description("Thementyp (VerweisID)"),
            Category("Details")>
            Public Property DefThemeTypeVID As Integer
                Get
                    Return pDefThemeTypeVID
                End Get
                Set(ByVal value As Integer)
                    pDefThemeTypeVID = value

                    If OOCConfigData.OOCDefThemeTypeColl.Contains(value.ToString) Then
                        pOOCDefThemeType = OOCConfigData.OOCDefThemeTypeColl.Item(value.ToString)
                    Else
                        pOOCDefThemeType = Nothing
                    End If
                End Set
            End Property


            <DisplayName("ThemeType"),
            Description("Themetyp"),
            Category("Details")>
            Public ReadOnly Property OOCDefThemeType As OOCConfigData.OOCDefThemeType
                Get
                    Return pOOCDefThemeType
                End Get
            End Property


            <DisplayName("SendGeomDrawToThemeID"),
            Description("ThemeID des Themas, das neu zu zeichnen ist, wenn Elemente dieses Themas geaendert wurden"),
            Category("Details")>
            Public Property SendGeomDrawToThemeID As Integer
                Get
                    Return pSendGeomDrawToThemeID
                End Get
                Set(ByVal value As Integer)
                    pSendGeomDrawToThemeID = value
                End Set

            End Property


            ''' <summary>
            ''' Returns Nothing when the ID is not a key of OOCThemeColl or is below 0, so -1 never
            ''' resolves, even if a key "-1" existed.
            ''' </summary>
            <DisplayName("SendGeomDrawToTheme"),
            Description("Thema, das neu zu zeichnen ist, wenn Elemente dieses Themas geaendert wurden"),
            Category("Details")>
            Public ReadOnly Property SendGeomDrawToTheme As OOCConfigData.OOCTheme
                Get

                    If OOCConfigData.OOCThemeColl.Contains(pSendGeomDrawToThemeID.ToString) Then

                        If pSendGeomDrawToThemeID > -1 Then
                            Return CType(OOCConfigData.OOCThemeColl.Item(pSendGeomDrawToThemeID.ToString), OOCConfigData.OOCTheme)
                        Else
                            Return Nothing
                        End If

                    Else
                        Return Nothing
                    End If

                End Get
            End Property


            ''' <summary>
            ''' ShowInGrid and IsTempTheme can only be set inside the class. addTempTheme is the
            ''' only shown code that changes them.
            ''' </summary>
            <Browsable(False)>
            Public ReadOnly Property ShowInGrid As Boolean
                Get
                    Return pShowInConfigGrid
                End Get
            End Property


            <Browsable(False)>
            Public ReadOnly Property IsTempTheme As Boolean
                Get
                    Return pIsTempTheme
                End Get
            End Property

            ''' <summary>
            ''' Without Browsable(False) this flag stays editable in the PropertyGrid.
            ''' </summary>
            Public Property IsGisControlled As Boolean
                Get
                    Return pIsGisControlled
                End Get
                Set(ByVal value As Boolean)
                    pIsGisControlled = value
                End Set
            End Property

            ''' <summary>
            ''' Builds the internal polygon theme in code rather than from a DataRow, stores it in
            ''' the shared field and adds it to ThemeColl under its ID text. Returns False if
            ''' anything throws. A second call with the same collection fails in Add because of the
            ''' duplicate key, but the shared field has already been replaced by then.
            ''' </summary>
            Friend Shared Function addTempTheme(ByRef MetaConfig As ConfigDB,
                                      ByRef OOCConfigData As OOCConfigData,
                                      ByRef ThemeColl As Collection) As Boolean


                Dim ret As Boolean = True
                Try
                    Dim tempTheme As New OOCTheme

                    ' The owner is set before DefThemeTypeVID below, because that setter looks up
                    ' OOCConfigData.OOCDefThemeTypeColl and would throw without it.
                    tempTheme.pMetaConfig = MetaConfig
                    tempTheme.pOOCConfigData = OOCConfigData
                    tempTheme.pShowInConfigGrid = False
                    tempTheme.pIsGisControlled = True
                    tempTheme.pIsTempTheme = True

                    ' The same fixed number is used for the theme ID and for DefaultObjectVID
                    ' below.
                    tempTheme.ID = 1999999999

                    tempTheme.Group = "XX_X__OOC_TEMP"
                    tempTheme.Name = "XX_X__OOC_TEMP_POLY"
                    tempTheme.Description = "OOC-internes PolygonThema fuer Verschneidungen"
                    tempTheme.OOCLayerName = "X_XX_XX_OOCT___LP"

                    ' DefaultObject only resolves if OOCObjectColl holds this key.
                    tempTheme.DefaultObjectVID = 1999999999

                    ' Goes through the property setter, so the cached theme type is resolved here
                    ' from the owner's theme type collection.
                    tempTheme.DefThemeTypeVID = 3

                    pTempThemePoly = tempTheme

                    ' Collection.Add takes the ID text as key, the same form that the lookups by
                    ' ID use.
                    ThemeColl.Add(tempTheme, tempTheme.ID.ToString)


                Catch ex As Exception
                    TORTERIOMessaging.MessageAdd("Error creating Temp-Poly-OOCTheme", "TORTERIO.OOC.OOCConfig.OOCConfigData.OOCTheme.addTempTheme", ex)
                    ret = False
                End Try

                Return ret

            End Function


            <Browsable(False)>
            Public Shared ReadOnly Property TempThemePoly As OOCConfigData.OOCTheme
                Get
                    Return pTempThemePoly
                End Get
            End Property


#End Region

            ''' <summary>
            ''' MemberwiseClone makes a shallow copy. The clone shares node, row, MetaConfig, owner
            ''' and cached theme type with the original, so changing Name on the clone also renames
            ''' the shared tree node.
            ''' </summary>
            Public Function Clone() As OOCTheme

                Return DirectCast(Me.MemberwiseClone(), OOCTheme)

            End Function

        End Class

        ''' <summary>
        ''' Gives PropertyGrid a drop-down of theme display texts and maps between them and theme
        ''' IDs. The data is Shared, so every instance and every grid uses the theme list that was
        ''' set last.
        ''' </summary>
        Public Class OOCThemesTypeConv
            Inherits StringConverter


            Private Shared pThemeColl As Collection
            ''' <summary>
            ''' pID and pArr are parallel arrays: index i holds the ID and the display text of the
            ''' same theme, in collection order.
            ''' </summary>
            Private Shared pID() As Integer
            Private Shared pArr() As String


            Public Sub New()

            End Sub

            Public Shared Property ThemeColl As Collection
                Get
                    Return pThemeColl
                End Get
                Set(ByVal Value As Collection)

                    ' A new collection with the same count as the current one is ignored, so the
                    ' arrays and the stored reference stay unchanged even if the themes differ.
                    If Value IsNot Nothing AndAlso pThemeColl IsNot Nothing AndAlso Value.Count = pThemeColl.Count Then
                        Exit Property
                    End If

                    pThemeColl = Value

                    ' Setting Nothing or an empty collection replaces the reference but keeps the
                    ' old arrays. GetStandardValues then still lists the old texts, while the
                    ' conversions below return -1 or fall back to the base.
                    If pThemeColl IsNot Nothing AndAlso pThemeColl.Count > 0 Then

                        ReDim pID(pThemeColl.Count - 1)
                        ReDim pArr(ThemeColl.Count - 1)

                        Dim i As Integer = 0
                        For Each theme As OOCTheme In ThemeColl
                            pID(i) = theme.ID
                            ' Example: Name "Roads" with Description "Main" gives "Roads (Main)".
                            ' An empty description gives just "Roads".
                            pArr(i) = theme.Name & IIf(theme.Description.Length > 0, " (" + theme.Description + ")", "").ToString
                            i += 1
                        Next

                    End If

                End Set
            End Property

            Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
                ' pArr is Nothing until ThemeColl has been set with at least one theme.
                Return New StandardValuesCollection(pArr)
            End Function

            ''' <summary>
            ''' Maps a chosen display text back to its theme ID by an exact, case-sensitive match.
            ''' It returns -1 when nothing matches or no themes are loaded, and it returns an
            ''' Integer even though the base is a StringConverter.
            ''' </summary>
            Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object

                Dim ret As Integer = -1

                If pThemeColl IsNot Nothing AndAlso pThemeColl.Count > 0 Then

                    For i = pID.GetLowerBound(0) To pID.GetUpperBound(0)
                        If pArr(i) = CType(value, String) Then
                            ret = pID(i)
                            Exit For
                        End If
                    Next

                End If

                Return ret

            End Function


            ''' <summary>
            ''' Maps an ID to its display text by comparing the ID's text with value converted to
            ''' String, e.g. 5 gives "5". If no theme matches, the base StringConverter does the
            ''' conversion.
            ''' </summary>
            Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object

                Dim ret As String = ""
                Dim done As Boolean = False

                If pThemeColl IsNot Nothing AndAlso pThemeColl.Count > 0 Then

                    For i = pID.GetLowerBound(0) To pID.GetUpperBound(0)
                        If pID(i).ToString = CType(value, String) Then
                            ret = pArr(i)
                            done = True
                            Exit For
                        End If
                    Next

                End If

                If Not done Then
                    ret = CStr(MyBase.ConvertTo(context, culture, value, destinationType))
                End If

                Return ret

            End Function


        End Class


        Partial Public Class OOCObject
            Inherits OOCBaseClass


            ''' <summary>
            ''' -1 marks the count as not yet determined. No code shown here sets it.
            ''' </summary>
            Private pAttributesGlobalCount As Integer = -1

            Private pParentID As Integer = -1

            Private pPreviewImage As Image
            Private pPreviewIcon As Image

            ''' <summary>
            ''' Both flags start False and are only set by the DataRow fill or by callers.
            ''' </summary>
            Private pHoldsSubObjectsSameTheme As Boolean = False
            Private pHoldsSubObjectsOtherThemes As Boolean = False
            Private pThemeVID As Integer = -1

            Private pIsActive As Boolean = True

            ' The last (virtual) ID handed out by getNewID for a new object
            Private Shared pNewID As Integer = -1000

            ''' <summary>
            ''' Sort text only affects display order. An empty value is allowed.
            ''' </summary>
            Private pSort As String = ""


#Region "Konstruktoren"

            ''' <summary>
            ''' The parameterless and owner-only constructors skip the DataRow fill, leaving the
            ''' defaults above.
            ''' </summary>
            Public Sub New()

            End Sub

            Public Sub New(ByRef OOCConfigData As OOCConfigData)
                pOOCConfigData = OOCConfigData
            End Sub

            Public Sub New(ByRef MetaConfig As ConfigDB,
                           ByRef OOCConfigData As OOCConfigData,
                           Row As DataRow)

                Try

                    ' A failing fill is logged as in OOCTheme and the object is kept with the
                    ' values set so far.
                    myNew(Me, "OOCConfig", "OOCObject", MetaConfig, OOCConfigData, Row)

                Catch ex As Exception
                    TORTERIOMessaging.MessageAdd("Error creating OOCObject", "TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObject.New", ex)
                End Try

            End Sub

            ''' <summary>
            ''' The draw functions and attributes are finalized one by one before their collections
            ''' are cleared and dropped, then the base links. With On Error Resume Next a Nothing
            ''' collection or a failing child only skips that statement.
            ''' </summary>
            Public Sub myFinalize()
                On Error Resume Next

                pOOCTheme = Nothing

                For Each dw As OOCObjectDrawFunc In pDrawFuncColl

                    dw.myFinalize()

                Next

                pDrawFuncColl.Clear()
                pDrawFuncColl = Nothing

                For Each att As OOCObjectAttribute In pAttributeColl
                    att.myFinalize()
                Next

                pAttributeColl.Clear()
                pAttributeColl = Nothing

                MyBase.myFinalize()

                On Error GoTo 0
            End Sub


#End Region


#Region "Public Properties"


            ''' <summary>
            ''' ParentID only places the object under another OOCObject in the tree view. -1 means
            ''' no parent is set.
            ''' </summary>
            <DisplayName("ParentID"),
            Description("für Gruppierung in Strukturansicht (Tree) die übergeordnete OOCObjectID"),
            Category("Details")>
            Public Property ParentID As Integer
                Get
                    Return pParentID
                End Get
                Set(ByVal value As Integer)
                    pParentID = value
                End Set
            End Property


            <DisplayName("PreviewImage"),
            Description("Image für Voransicht (Grösse unbeschränkt)"),
            Category("Details")>
            Public Property PreviewImage As Image
                Get
                    Return pPreviewImage
                End Get
                Set(ByVal value As Image)
                    pPreviewImage = value
                End Set
            End Property


            ''' <summary>
            ''' The size limit in the description is not checked by the setter. Any image is stored
            ''' as given.
            ''' </summary>
            <DisplayName("PreviewIcon"),
            Description("Icon für Voransicht (Grösse 16x16 oder 32x32 Pixel)"),
            Category("Details")>
            Public Property PreviewIcon As Image
                Get
                    Return pPreviewIcon
                End Get
                Set(ByVal value As Image)
                    pPreviewIcon = value
                End Set
            End Property


            <DisplayName("Sort"),
            Description("String für Sortierung in der Anzeige"),
            Category("Details")>
            Public Property Sort As String
                Get
                    Return pSort
                End Get
                Set(ByVal value As String)
                    pSort = value
                End Set
            End Property


#End Region


        End Class


    End Class

End Namespace
