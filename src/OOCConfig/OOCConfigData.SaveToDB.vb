Imports TORTERIO.TORTERIOTools
Imports TORTERIO.TORTERIOTools.TORTERIOMessaging

Namespace OOCConfig

Partial Public Class OOCConfigData

    '####################################################################################################################################################
    '### Private Membervariablen und Properties auf die Private Membervariablen
    '### Private Erweiterungen

    '####################################################################################################################################################
    '### Sonstige Function und Methoden
    ''' <summary>
    ''' Sichern eines OOCObjektes
    ''' </summary>
    ''' <param name="newObj">das OOCObject zum Sichern</param>
    ''' <returns>Sicherung erfolgreich (True/False)</returns>
    Friend Function saveObjectToDB_OverwriteExistingID(ByRef newObj As OOCObject) As Boolean
        ' Starts as True; only the zero-row branch and the Catch below set it to False. The caller
        ' therefore gets True only when the UPDATE changed at least one row and the cached copy
        ' was refreshed afterwards.
        Dim tmpReturnValue As Boolean = True
        Dim tmpCmd As ISHDBObject.TORTERIODbCommand = Nothing
        ' The shared config connection is opened only if it is not already open. The Finally below
        ' closes it in every case, so a connection that was already open when this method was
        ' called is closed when it returns.
        Try
            'DBConn öffnen
            If Me.pDBConn_Config.State <> ConnectionState.Open Then Me.pDBConn_Config.Open()
            'SQL ausfüllen
            Dim tmpSQL As String = "UPDATE T_OOCObjects SET "
            ' Numeric and Boolean values are appended bare through ToString, and text values go
            ' inside double quotes. Every SET pair except the last needs its trailing comma, so a
            ' new column must keep that pattern.
            tmpSQL = tmpSQL & " OOCObject_ParentID=" & newObj.ParentID.ToString & ","
            ' Chr(34) is the double quote. Each quote inside the value is doubled so the value
            ' stays one literal, e.g. a Name of 12"Rohr is written as "12""Rohr".
            tmpSQL = tmpSQL & " OOCObject_Name=" & Chr(34) & Replace(newObj.Name, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCObject_Descr=" & Chr(34) & Replace(newObj.Description, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCObject_Sort=" & Chr(34) & Replace(newObj.Sort, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            ' The OK column is written as True on every call, whatever newObj holds.
            tmpSQL = tmpSQL & " OOCObject_OK=" & True.ToString & ","
            tmpSQL = tmpSQL & " OOCTheme_ID=" & newObj.ThemeVID.ToString & ","
            ' Boolean.ToString yields the words True or False, and these go into the SQL as bare
            ' keywords.
            tmpSQL = tmpSQL & " OOCObject_IsActive=" & newObj.IsActive.ToString & ","
            tmpSQL = tmpSQL & " OOCObject_HoldsSubObjectsSameTheme=" & newObj.HoldsSubObjectsSameTheme.ToString & ","
            tmpSQL = tmpSQL & " OOCObject_HoldsSubObjectsOtherThemes=" & newObj.HoldsSubObjectsOtherThemes.ToString
            ' Only the row whose ID equals newObj.ID is addressed. The statement never changes the
            ' ID itself, so the cache key used below stays valid.
            tmpSQL = tmpSQL & " WHERE OOCObject_ID=" & newObj.ID.ToString
            'Command anpassen
            tmpCmd = New ISHDBObject.TORTERIODbCommand(tmpSQL, Me.pDBConn_Config)
            'Command ausführen
            Dim iAnz As Integer
            ' ExecuteNonQuery returns the number of affected rows. It is 0 when no row carries
            ' this ID.
            iAnz = tmpCmd.ExecuteNonQuery
            ' The cache is touched only after the database reports a change, so an UPDATE that
            ' hits no row leaves memory as it was.
            If iAnz > 0 Then
                'Daten im BackofCode
                Dim tmpObj As OOCObject = pOOCObjectColl(newObj.ID.ToString)
                ' The cached entry is found under newObj.ID as a string key. If no entry has that
                ' key, the indexer throws and the Catch returns False even though the row was
                ' already updated. The fields are copied onto the cached entry instead of putting
                ' newObj into the collection. OK is not mirrored.
                tmpObj.ParentID = newObj.ParentID
                tmpObj.Name = newObj.Name
                tmpObj.Description = newObj.Description
                tmpObj.Sort = newObj.Sort
                tmpObj.ThemeVID = newObj.ThemeVID
                tmpObj.IsActive = newObj.IsActive
                tmpObj.HoldsSubObjectsSameTheme = newObj.HoldsSubObjectsSameTheme
                tmpObj.HoldsSubObjectsOtherThemes = newObj.HoldsSubObjectsOtherThemes
            Else
                'Fehler
                Call MessageAdd("Fehler beim Sichern des Themas in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveThemeToDB")
                ' Zero affected rows is not an exception. It is reported through MessageAdd and
                ' only yields False.
                tmpReturnValue = False
            End If
        Catch ex As Exception
            'Fehler
            Call MessageAdd("Fehler beim Sichern des Themas in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveThemeToDB", ex)
            ' Failures while opening the connection, running the command or looking up the cache
            ' all end here. The exception is passed along with the message.
            tmpReturnValue = False
        Finally
            'DB-Verbindung schließen
            If Me.pDBConn_Config.State <> ConnectionState.Closed Then
                ' Closing is wrapped so that an error while closing cannot replace tmpReturnValue
                ' or escape from the Finally.
                Try
                    Me.pDBConn_Config.Close()
                Catch ex As Exception
                End Try
            End If
        End Try

        Return tmpReturnValue
    End Function

    ''' <summary>
    ''' Sichern eines OOCThemes/inkl. Collection/DB
    ''' </summary>
    ''' <param name="newTheme">das OOCTheme zum Sichern</param>
    ''' <returns>Sicherung erfolgreich (True/False)</returns>
    Friend Function saveThemeToDB(ByRef newTheme As OOCTheme) As Boolean
        ' Same open/execute/close pattern as the object update, but as an INSERT. The caller must
        ' already have set newTheme.ID, because nothing here assigns it.
        Dim tmpReturnValue As Boolean = True
        Dim tmpCmd As ISHDBObject.TORTERIODbCommand = Nothing
        Try
            'DBConn öffnen
            If Me.pDBConn_Config.State <> ConnectionState.Open Then Me.pDBConn_Config.Open()
            'SQL ausfüllen
            Dim tmpSQL As String = "INSERT INTO T_OOCThemes ("
            ' Column list and VALUES must match in order and count (eleven each). A new column
            ' needs its value at the same position below.
            tmpSQL = tmpSQL & "OOCTheme_ID,OOCTheme_Group,OOCTheme_Name,OOCTheme_Descr,OOCTheme_Sort,OOCTheme_GISLayerName,OOCDef_ThemeType_ID,OOCTheme_DefaultObjectID,OOCTheme_SendGeomDrawToThemeID,OOCTheme_OK,OOCTheme_IsGisControlled"
            tmpSQL = tmpSQL & ") VALUES ("
            tmpSQL = tmpSQL & newTheme.ID.ToString & ","
            ' Group, Name, Description, Sort and layer name are stored as quoted text with doubled
            ' inner quotes.
            tmpSQL = tmpSQL & Chr(34) & Replace(newTheme.Group, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & Chr(34) & Replace(newTheme.Name, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & Chr(34) & Replace(newTheme.Description, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & Chr(34) & Replace(newTheme.Sort, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            ' The OOCLayerName property feeds the column OOCTheme_GISLayerName.
            tmpSQL = tmpSQL & Chr(34) & Replace(newTheme.OOCLayerName, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & newTheme.DefThemeTypeVID.ToString & ","
            tmpSQL = tmpSQL & newTheme.DefaultObjectVID.ToString & ","
            tmpSQL = tmpSQL & newTheme.SendGeomDrawToThemeID.ToString & ","
            ' OK is always inserted as True.
            tmpSQL = tmpSQL & True.ToString & ","
            tmpSQL = tmpSQL & newTheme.IsGisControlled.ToString
            tmpSQL = tmpSQL & ")"
            'Command anpassen
            tmpCmd = New ISHDBObject.TORTERIODbCommand(tmpSQL, Me.pDBConn_Config)
            'Command ausführen
            Dim iAnz As Integer
            iAnz = tmpCmd.ExecuteNonQuery
            ' After a confirmed insert, newTheme itself is added to pOOCThemeColl under its ID
            ' string. If that key is already present, Add throws, the Catch returns False and the
            ' inserted row stays in the table.
            If iAnz > 0 Then
                'Daten in Collection aufnehmen
                Me.pOOCThemeColl.Add(newTheme, newTheme.ID.ToString)
            Else
                'Fehler
                Call MessageAdd("Fehler beim Sichern des Themas in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveThemeToDB")
                ' No exception but no row inserted: report and return False, with the collection
                ' unchanged.
                tmpReturnValue = False
            End If
        Catch ex As Exception
            'Fehler
            Call MessageAdd("Fehler beim Sichern des Themas in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveThemeToDB", ex)
            ' Also reached when the collection Add above throws.
            tmpReturnValue = False
        Finally
            'DB-Verbindung schließen
            If Me.pDBConn_Config.State <> ConnectionState.Closed Then
                Try
                    ' The connection is closed after every save, so each call stands alone and
                    ' opens it again itself.
                    Me.pDBConn_Config.Close()
                Catch ex As Exception
                End Try
            End If
        End Try

        Return tmpReturnValue
    End Function

    ''' <summary>
    ''' Sichern eines OOCThemes/inkl. Collection/DB
    ''' </summary>
    ''' <param name="newTheme">das OOCTheme zum Sichern</param>
    ''' <returns>Sicherung erfolgreich (True/False)</returns>
    Friend Function saveThemeToDB_OverwriteExistingID(ByRef newTheme As OOCTheme) As Boolean
        ' Counterpart of saveThemeToDB for a theme that already exists in both the table and
        ' pOOCThemeColl. It updates the row in place, keyed by ID.
        Dim tmpReturnValue As Boolean = True
        Dim tmpCmd As ISHDBObject.TORTERIODbCommand = Nothing
        Try
            'DBConn öffnen
            If Me.pDBConn_Config.State <> ConnectionState.Open Then Me.pDBConn_Config.Open()
            'SQL ausfüllen
            Dim tmpSQL As String = "UPDATE T_OOCThemes SET "
            ' The SET pairs need not follow the INSERT column order, since each is named.
            tmpSQL = tmpSQL & " OOCTheme_Name=" & Chr(34) & Replace(newTheme.Name, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCTheme_Group=" & Chr(34) & Replace(newTheme.Group, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCTheme_Descr=" & Chr(34) & Replace(newTheme.Description, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCTheme_Sort=" & Chr(34) & Replace(newTheme.Sort, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCTheme_GISLayerName=" & Chr(34) & Replace(newTheme.OOCLayerName, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCDef_ThemeType_ID=" & newTheme.DefThemeTypeVID.ToString & ","
            tmpSQL = tmpSQL & " OOCTheme_DefaultObjectID=" & newTheme.DefaultObjectVID.ToString & ","
            tmpSQL = tmpSQL & " OOCTheme_SendGeomDrawToThemeID=" & newTheme.SendGeomDrawToThemeID.ToString & ","
            ' OK is reset to True on every update.
            tmpSQL = tmpSQL & " OOCTheme_OK=" & True.ToString & ","
            tmpSQL = tmpSQL & " OOCTheme_IsGisControlled=" & newTheme.IsGisControlled.ToString
            ' The ID is only used to find the row and is not rewritten.
            tmpSQL = tmpSQL & " WHERE OOCTheme_ID=" & newTheme.ID.ToString
            'Command anpassen
            tmpCmd = New ISHDBObject.TORTERIODbCommand(tmpSQL, Me.pDBConn_Config)
            'Command ausführen
            Dim iAnz As Integer
            iAnz = tmpCmd.ExecuteNonQuery
            ' Only a changed row leads to the cache update. With 0 rows the cached theme keeps its
            ' old values.
            If iAnz > 0 Then
                'Daten in Collection aufnehmen
                Dim tmpTheme As OOCTheme = pOOCThemeColl(newTheme.ID.ToString)
                ' The cached theme must exist under newTheme.ID as a string key, or the lookup
                ' throws into the Catch. Nine fields are copied onto it, while ID and OK stay as
                ' they are in memory.
                tmpTheme.Name = newTheme.Name
                tmpTheme.Group = newTheme.Group
                tmpTheme.Description = newTheme.Description
                tmpTheme.Sort = newTheme.Sort
                tmpTheme.OOCLayerName = newTheme.OOCLayerName
                tmpTheme.DefThemeTypeVID = newTheme.DefThemeTypeVID
                tmpTheme.DefaultObjectVID = newTheme.DefaultObjectVID
                tmpTheme.SendGeomDrawToThemeID = newTheme.SendGeomDrawToThemeID
                tmpTheme.IsGisControlled = newTheme.IsGisControlled
            Else
                'Fehler
                Call MessageAdd("Fehler beim Sichern des Themas in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveThemeToDB")
                tmpReturnValue = False
            End If
        Catch ex As Exception
            'Fehler
            Call MessageAdd("Fehler beim Sichern des Themas in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveThemeToDB", ex)
            tmpReturnValue = False
        Finally
            'DB-Verbindung schließen
            If Me.pDBConn_Config.State <> ConnectionState.Closed Then
                Try
                    Me.pDBConn_Config.Close()
                Catch ex As Exception
                End Try
            End If
        End Try

        Return tmpReturnValue
    End Function
    ''' <summary>
    ''' Sichern einer OOCDispRep
    ''' </summary>
    ''' <param name="newDispRep">das OOCDispRep zum Sichern</param>
    ''' <returns>Sicherung erfolgreich (True/False)</returns>
    Friend Function saveDispRepToDB(ByRef newDispRep As OOCDispRep) As Boolean
        ' Inserts a new display representation row and, on success, registers the passed instance
        ' in pOOCDispRepColl.
        Dim tmpReturnValue As Boolean = True
        Dim tmpCmd As ISHDBObject.TORTERIODbCommand = Nothing
        Try
            'DBConn öffnen
            If Me.pDBConn_Config.State <> ConnectionState.Open Then Me.pDBConn_Config.Open()
            'SQL ausfüllen
            Dim tmpSQL As String = "INSERT INTO T_OOCDispReps ("
            ' Nine columns matched by nine values below. Unlike themes, there is no OK column
            ' here.
            tmpSQL = tmpSQL & "OOCDispRepr_ID,OOCDispRepr_Name,OOCDispRepr_Descr,OOCDispRepr_Group,OOCDispRepr_Sort,OOCDispScale_ID,OOCDispRepr_Include3D,OOCDispRepr_IsActive,OOCDispRepr_IsExchange"
            tmpSQL = tmpSQL & ") VALUES ("
            tmpSQL = tmpSQL & newDispRep.ID.ToString & ","
            tmpSQL = tmpSQL & Chr(34) & Replace(newDispRep.Name, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & Chr(34) & Replace(newDispRep.Description, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & Chr(34) & Replace(newDispRep.Group, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & Chr(34) & Replace(newDispRep.Sort, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            ' DispScaleVID goes in unquoted as the scale ID.
            tmpSQL = tmpSQL & newDispRep.DispScaleVID.ToString & ","
            ' Include3D, IsActive and IsForExchange go in as True/False words. IsForExchange fills
            ' the column OOCDispRepr_IsExchange.
            tmpSQL = tmpSQL & newDispRep.Include3D.ToString & ","
            tmpSQL = tmpSQL & newDispRep.IsActive.ToString & ","
            tmpSQL = tmpSQL & newDispRep.IsForExchange.ToString
            tmpSQL = tmpSQL & ")"
            'Command anpassen
            tmpCmd = New ISHDBObject.TORTERIODbCommand(tmpSQL, Me.pDBConn_Config)
            'Command ausführen
            Dim iAnz As Integer
            iAnz = tmpCmd.ExecuteNonQuery
            ' newDispRep itself is stored under its ID string. A duplicate key throws into the
            ' Catch after the row has already been inserted.
            If iAnz > 0 Then
                'Daten in Collection aufnehmen
                Me.pOOCDispRepColl.Add(newDispRep, newDispRep.ID.ToString)
            Else
                'Fehler
                Call MessageAdd("Fehler beim Sichern der DispRep in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveDispRepToDB")
                tmpReturnValue = False
            End If
        Catch ex As Exception
            'Fehler
            Call MessageAdd("Fehler beim Sichern der DispRep in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveDispRepToDB", ex)
            tmpReturnValue = False
        Finally
            'DB-Verbindung schließen
            If Me.pDBConn_Config.State <> ConnectionState.Closed Then
                Try
                    Me.pDBConn_Config.Close()
                Catch ex As Exception
                End Try
            End If
        End Try

        Return tmpReturnValue
    End Function
    ''' <summary>
    ''' Sichern einer OOCDispRep
    ''' </summary>
    ''' <param name="newDispRep">das OOCDispRep zum Sichern</param>
    ''' <returns>Sicherung erfolgreich (True/False)</returns>
    Friend Function saveDispRepToDB_OverwriteExistingID(ByRef newDispRep As OOCDispRep) As Boolean
        ' Updates an existing display representation row and then mirrors the values onto the
        ' instance already cached in pOOCDispRepColl.
        Dim tmpReturnValue As Boolean = True
        Dim tmpCmd As ISHDBObject.TORTERIODbCommand = Nothing
        Try
            'DBConn öffnen
            If Me.pDBConn_Config.State <> ConnectionState.Open Then Me.pDBConn_Config.Open()
            'SQL ausfüllen
            Dim tmpSQL As String = "UPDATE T_OOCDispReps SET "
            tmpSQL = tmpSQL & " OOCDispRepr_Name=" & Chr(34) & Replace(newDispRep.Name, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCDispRepr_Descr=" & Chr(34) & Replace(newDispRep.Description, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCDispRepr_Group=" & Chr(34) & Replace(newDispRep.Group, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCDispRepr_Sort=" & Chr(34) & Replace(newDispRep.Sort, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCDispScale_ID=" & newDispRep.DispScaleVID.ToString & ","
            tmpSQL = tmpSQL & " OOCDispRepr_Include3D=" & newDispRep.Include3D.ToString & ","
            tmpSQL = tmpSQL & " OOCDispRepr_IsActive=" & newDispRep.IsActive.ToString & ","
            tmpSQL = tmpSQL & " OOCDispRepr_IsExchange=" & newDispRep.IsForExchange.ToString
            ' The row is matched by OOCDispRepr_ID, and the ID is not changed.
            tmpSQL = tmpSQL & " WHERE OOCDispRepr_ID=" & newDispRep.ID.ToString
            'Command anpassen
            tmpCmd = New ISHDBObject.TORTERIODbCommand(tmpSQL, Me.pDBConn_Config)
            'Command ausführen
            Dim iAnz As Integer
            iAnz = tmpCmd.ExecuteNonQuery
            ' Zero affected rows means no row with this ID, and the cache is left alone.
            If iAnz > 0 Then
                'Daten im BackofCode
                Dim tmpObj As OOCDispRep = pOOCDispRepColl(newDispRep.ID.ToString)
                ' The cached entry looked up under newDispRep.ID must exist, or the indexer throws
                ' and the Catch returns False. Eight fields are copied onto it.
                tmpObj.Name = newDispRep.Name
                tmpObj.Description = newDispRep.Description
                tmpObj.Group = newDispRep.Group
                tmpObj.Sort = newDispRep.Sort
                tmpObj.DispScaleVID = newDispRep.DispScaleVID
                tmpObj.Include3D = newDispRep.Include3D
                tmpObj.IsActive = newDispRep.IsActive
                tmpObj.IsForExchange = newDispRep.IsForExchange
            Else
                'Fehler
                Call MessageAdd("Fehler beim Aktualisieren der DispRep in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveDispRepToDB")
                tmpReturnValue = False
            End If
        Catch ex As Exception
            'Fehler
            Call MessageAdd("Fehler beim Aktualisieren der DispRep in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveDispRepToDB", ex)
            tmpReturnValue = False
        Finally
            'DB-Verbindung schließen
            If Me.pDBConn_Config.State <> ConnectionState.Closed Then
                Try
                    Me.pDBConn_Config.Close()
                Catch ex As Exception
                End Try
            End If
        End Try

        Return tmpReturnValue
    End Function
#Region "ObjectAttributes"
    ''' <summary>
    ''' Sichern eines neuen OoC-Attributes in der Datenbank
    ''' </summary>
    ''' <param name="newObj">das zu sichernde OoC-Attribut</param>
    ''' <returns>Sicherung erfolgreich (True/False)</returns>
    Friend Function saveObjectAttributeToDB(ByRef OOCObj As OOCObject, ByRef newObj As OOCObjectAttributeForDisplay) As Boolean
        ' OOCObj is the owner whose attribute collection receives the new entry. newObj supplies
        ' the row values, including the owner ID written into OOCObject_ID.
        Dim tmpReturnValue As Boolean = True
        Dim tmpCmd As ISHDBObject.TORTERIODbCommand = Nothing
        Try
            'DBConn öffnen
            If Me.pDBConn_Config.State <> ConnectionState.Open Then Me.pDBConn_Config.Open()
            'SQL ausfüllen
            Dim tmpSQL As String = "INSERT INTO T_OOCObjects_Attributes ("
            ' Nine columns, and the values below follow the same order.
            tmpSQL = tmpSQL & "OOCOA_ID,OOCOA_Name,OOCOA_Descr,OOCOA_ValueType,OOCOA_DefaultValue,OOCOA_ValueList,OOCOA_IsConstant,OOCOA_Sort,OOCObject_ID"
            tmpSQL = tmpSQL & ") VALUES ("
            ' ID is joined with & without ToString; & turns it into text all the same.
            tmpSQL = tmpSQL & newObj.ID & ","
            tmpSQL = tmpSQL & Chr(34) & Replace(newObj.Name, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & Chr(34) & Replace(newObj.Description, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            ' ValueType, default value and value list are all stored as quoted text.
            tmpSQL = tmpSQL & Chr(34) & Replace(newObj.ValueType, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & Chr(34) & Replace(newObj.ValueDefault, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & Chr(34) & Replace(newObj.ValueList, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            ' IsConstant is the only Boolean here and goes in as a bare True/False word.
            tmpSQL = tmpSQL & newObj.IsConstant.ToString & ","
            tmpSQL = tmpSQL & Chr(34) & Replace(newObj.Sort, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            ' The owner ID comes from newObj.OOCObjectID, not from the OOCObj argument.
            tmpSQL = tmpSQL & newObj.OOCObjectID.ToString
            tmpSQL = tmpSQL & ")"
            'Command anpassen
            tmpCmd = New ISHDBObject.TORTERIODbCommand(tmpSQL, Me.pDBConn_Config)
            'Command ausführen
            Dim iAnz As Integer
            iAnz = tmpCmd.ExecuteNonQuery
            If iAnz > 0 Then
                'Daten in Collection aufnehmen
                OOCObj.OOCAttributeColl(False).Add(newObj.getAsNewAttribute, KeyPrefix & newObj.Name)
                ' The ID is also recorded in pOOCObjectAttributeIDs under its string. This runs
                ' after the attribute Add, so it is skipped if that Add throws.
                pOOCObjectAttributeIDs.Add(newObj.ID, newObj.ID.ToString)
            Else
                'Fehler
                Call MessageAdd("Fehler beim Sichern des OoC-Attributes in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveObjectAttributeToDB")
                tmpReturnValue = False
            End If
        Catch ex As Exception
            'Fehler
            Call MessageAdd("Fehler beim Sichern des OoC-Attributes in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveObjectAttributeToDB", ex)
            tmpReturnValue = False
        Finally
            'DB-Verbindung schließen
            If Me.pDBConn_Config.State <> ConnectionState.Closed Then
                Try
                    Me.pDBConn_Config.Close()
                Catch ex As Exception
                End Try
            End If
        End Try

        Return tmpReturnValue
    End Function
    ''' <summary>
    ''' Sichern eines bestehenden OoC-Attributes in der Datenbank
    ''' </summary>
    ''' <param name="newObj">das zu sichernde OoC-Attribut</param>
    ''' <returns>Sicherung erfolgreich (True/False)</returns>
    Friend Function saveObjectAttributeToDB_OverwriteExistingID(ByRef OOCObj As OOCObject, ByRef newObj As OOCObjectAttributeForDisplay) As Boolean
        ' Updates an attribute row by ID and then renames and refreshes the matching entry in
        ' OOCObj's attribute collection. The entry keeps its position there.
        Dim tmpReturnValue As Boolean = True
        Dim tmpCmd As ISHDBObject.TORTERIODbCommand = Nothing
        Try
            'DBConn öffnen
            If Me.pDBConn_Config.State <> ConnectionState.Open Then Me.pDBConn_Config.Open()
            'SQL ausfüllen
            Dim tmpSQL As String = "UPDATE T_OOCObjects_Attributes SET "
            tmpSQL = tmpSQL & " OOCOA_Name=" & Chr(34) & Replace(newObj.Name, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCOA_Descr=" & Chr(34) & Replace(newObj.Description, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCOA_ValueType=" & Chr(34) & Replace(newObj.ValueType, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCOA_DefaultValue=" & Chr(34) & Replace(newObj.ValueDefault, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            tmpSQL = tmpSQL & " OOCOA_ValueList=" & Chr(34) & Replace(newObj.ValueList, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            ' IsConstant is written bare as True/False.
            tmpSQL = tmpSQL & " OOCOA_IsConstant=" & newObj.IsConstant.ToString & ","
            tmpSQL = tmpSQL & " OOCOA_Sort=" & Chr(34) & Replace(newObj.Sort, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            ' The owner column is rewritten from newObj.OOCObjectID along with the other fields.
            tmpSQL = tmpSQL & " OOCObject_ID=" & newObj.OOCObjectID.ToString
            ' The row is found by OOCOA_ID, and the ID itself is not changed.
            tmpSQL = tmpSQL & " WHERE OOCOA_ID=" & newObj.ID.ToString
            'Command anpassen
            tmpCmd = New ISHDBObject.TORTERIODbCommand(tmpSQL, Me.pDBConn_Config)
            'Command ausführen
            Dim iAnz As Integer
            iAnz = tmpCmd.ExecuteNonQuery
            If iAnz > 0 Then
                'Daten im BackofCode: das Attribut über seine ID finden und unter dem neuen Namen an seiner Stelle ablegen
                Dim tmpColl As Collection = OOCObj.OOCAttributeColl(False)
                ' VB Collection indices start at 1.
                Dim tmpIndex As Integer = 1
                ' Linear search comparing the item's "ID" value as text. If no entry matches, the
                ' index passes Count, the indexer throws and the Catch returns False, although the
                ' row is already updated.
                Do Until CType(tmpColl(tmpIndex), OOCObjectAttribute)("ID").ToString = newObj.ID.ToString
                    tmpIndex += 1
                Loop
                ' The item is fetched before Remove so it can be put back.
                Dim tmpObj As OOCObjectAttribute = tmpColl(tmpIndex)
                ' A Collection key cannot be changed in place, so the item is removed and re-added
                ' under KeyPrefix plus the possibly new name.
                tmpColl.Remove(tmpIndex)
                ' After Remove, Count has dropped by one. If the item was last (e.g. index 3 of 3,
                ' now Count 2), it is appended. Otherwise it is inserted before the entry now at
                ' tmpIndex (e.g. index 2 of 3), which puts it back at position 2.
                If tmpIndex > tmpColl.Count Then tmpColl.Add(tmpObj, KeyPrefix & newObj.Name) Else tmpColl.Add(tmpObj, KeyPrefix & newObj.Name, tmpIndex)
                ' Values are set through the item's string indexer. The keys ValType, ValDefault
                ' and ValList differ from the newObj property names, and the owner ID is not
                ' mirrored.
                tmpObj("Name") = newObj.Name
                tmpObj("Description") = newObj.Description
                tmpObj("ValType") = newObj.ValueType
                tmpObj("ValDefault") = newObj.ValueDefault
                tmpObj("ValList") = newObj.ValueList
                tmpObj("IsConstant") = newObj.IsConstant
                tmpObj("Sort") = newObj.Sort
            Else
                'Fehler
                Call MessageAdd("Fehler beim Aktualisieren des OoC-Attributs in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveObjectAttributeToDB_OverwriteExistingID")
                tmpReturnValue = False
            End If
        Catch ex As Exception
            'Fehler
            Call MessageAdd("Fehler beim Aktualisieren des OoC-Attributs in der Datenbank, Sicherung abgebrochen", "TORTERIO.OOC.OOCConfig.OOCConfigData.saveObjectAttributeToDB_OverwriteExistingID", ex)
            tmpReturnValue = False
        Finally
            'DB-Verbindung schließen
            If Me.pDBConn_Config.State <> ConnectionState.Closed Then
                Try
                    Me.pDBConn_Config.Close()
                Catch ex As Exception
                End Try
            End If
        End Try

        Return tmpReturnValue
    End Function
#End Region
End Class

End Namespace
