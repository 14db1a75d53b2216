' Event handlers that edit OOC themes, DispReps, objects and object attributes through one
' property grid, PG_OOCDetail. Selecting a row in a list grid puts an editable object for that row
' into PG_OOCDetail: a Clone, a Clone2 result, or an OOCObjectAttributeForDisplay wrapper. A NewID
' button raises the ID of whatever the property grid shows until the ID is unused. A SaveAsNew or
' SaveOverWrite button checks the ID and the name, then calls a save method on pOOCConfigData; on
' success it sets pObjectStructureModified and refills the matching list. The save handlers take
' MessagesLastID on entry and, at the end, show only the messages added during the call.
Imports TORTERIO.OOC.OOCConfig
Imports TORTERIO.OOC.OOCConfig.OOCConfigData
Imports TORTERIO.TORTERIOTools.TORTERIOMessaging

Partial Public Class UC_OOCConfig
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Overwrites an existing theme with the one shown in the property grid. The ID must be greater
    ''' than 0 and already be a key in OOCThemeColl. The name must not be blank and must not belong
    ''' to another theme. OOCLayerName must not be blank. Checks stop at the first failure and
    ''' report it with a MsgBox; only a failed database save goes to the message list.
    ''' </summary>
    Private Sub CMD_OOCThemesList_SaveOverWrite_Click(sender As System.Object, e As System.EventArgs) Handles CMD_OOCThemesList_SaveOverWrite.Click
        'bestehenden Datensatz aktualisieren

        Dim LastMsgID As Long = MessagesLastID
        If (Me.PG_OOCDetail.SelectedObject IsNot Nothing) Then
            Dim TmpOOCTheme As OOCConfigData.OOCTheme

            ' TryCast gives Nothing when the property grid shows another kind of object, such as a
            ' DispRep, so the handler then does nothing and shows no message.
            TmpOOCTheme = TryCast(Me.PG_OOCDetail.SelectedObject, OOCTheme)
            If (TmpOOCTheme IsNot Nothing) Then
                Dim ok As Boolean
                ok = True

                If (ok) Then
                    ' OOCThemeColl is keyed by the ID as a string, so ID 7 is looked up as "7". An
                    ' ID of 0 or below is rejected before the lookup.
                    If (TmpOOCTheme.ID <= 0) Then
                        MsgBox("Keine OoCTheme-ID angegeben, muss > 0 sein!")
                        ok = False
                    ElseIf (Not Me.pOOCConfigData.OOCThemeColl.Contains(TmpOOCTheme.ID.ToString)) Then
                        MsgBox("OoCTheme-ID existiert nicht, es kann daher nichts überschrieben/aktualisiert werden!")
                        ok = False
                    End If
                End If
                If (ok) Then
                    If (TmpOOCTheme.Name.Trim.Length > 0) Then
                        'ok
                        For Each TmpOOCTheme2 As OOCConfigData.OOCTheme In Me.pOOCConfigData.OOCThemeColl
                            ' Names are compared after ToUpper, so "Forest" and "FOREST" collide.
                            ' A match with the same ID is the theme being edited and is allowed.
                            ' Exit For ends the search at the first real conflict.
                            If (TmpOOCTheme2.Name.ToUpper = TmpOOCTheme.Name.ToUpper) Then
                                If (TmpOOCTheme2.ID <> TmpOOCTheme.ID) Then
                                    MsgBox("OoCTheme-Name existiert schon für eine andere ThemeID!")
                                    ok = False
                                    Exit For                                'Abbruch/Exit for
                                End If
                            End If
                        Next
                    Else
                        MsgBox("Kein OoCTheme-Name angegeben!")
                        ok = False
                    End If
                End If
                If (ok) Then
                    If (TmpOOCTheme.OOCLayerName.Trim.Length > 0) Then
                        'ok
                    Else
                        MsgBox("Kein OoCTheme-GisLayerName angegeben!")
                        ok = False
                    End If
                End If

                If (ok) Then
                    ' The flag and the list refill happen only when
                    ' saveThemeToDB_OverwriteExistingID returns True. On False the grid keeps the
                    ' edited object, so the user can correct it and retry.
                    If (Me.pOOCConfigData.saveThemeToDB_OverwriteExistingID(TmpOOCTheme)) Then
                        'ok
                        Me.pObjectStructureModified = True
                        Me.ConfigDataControls_OOCThemesFillDGV()
                    Else
                        MessageAdd("Fehler beim Aktualisieren des Datensatzes für bestehendes Thema", "UC_OOCConfig.CMD_OOCThemes_SaveOverWrite_Click")
                    End If
                End If
            End If
        End If
        ' LastMsgID was read on entry. MessagesShow runs only if MessageAdd or the save call added
        ' messages since then, and starts from that ID, so earlier messages are not shown again.
        If (LastMsgID < MessagesLastID) Then
            MessagesShow(LastMsgID)
        End If
    End Sub


    ''' <summary>
    ''' The property grid is cleared first, so any selection that fails a check below leaves it
    ''' empty instead of showing the previous record.
    ''' </summary>
    Private Sub DGV_OOCDispRepsList_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGV_OOCDispRepsList.SelectionChanged
        Me.PG_OOCDetail.SelectedObject = Nothing

        If (Me.DGV_OOCDispRepsList.SelectedCells.Count > 0) Then
            Dim TmpObj As Object

            ' The value of the first selected cell is used as the key into OOCDispRepColl. Only a
            ' cell that holds the ID yields a usable key; for example, a name cell "Roads" gives
            ' Val = 0 and is skipped.
            TmpObj = Me.DGV_OOCDispRepsList.SelectedCells(0).Value

            If (TmpObj IsNot Nothing) Then
                Dim TmpKey As String

                TmpKey = TmpObj.ToString

                If (TmpKey.Trim.Length > 0) Then
                    ' Val reads leading digits only: "12" gives 12 and passes, "0" and "abc" give
                    ' 0 and are skipped, and "12abc" also gives 12 and passes.
                    If (Val(TmpKey) > 0) Then               'prüfen, ob der Key als Wert > 0 gewertet werden kann

                        Dim TmpOOCDispRep As OOCConfigData.OOCDispRep
                        TmpOOCDispRep = DirectCast(Me.pOOCConfigData.OOCDispRepColl.Item(TmpKey), OOCConfigData.OOCDispRep)

                        ' The property grid gets the object returned by Clone, not the collection
                        ' entry itself. Edits therefore reach pOOCConfigData only through the save
                        ' buttons.
                        Me.PG_OOCDetail.SelectedObject = TmpOOCDispRep.Clone
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Offers the next free DispRep ID for the object in the property grid without saving it.
    ''' Counting starts one above its current ID; for example, ID 5 with keys "6" and "7" taken
    ''' yields 8. A SaveAsNew click must follow to store the record.
    ''' </summary>
    Private Sub CMD_OOCDispRepsList_NewID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_OOCDispRepsList_NewID.Click
        'neue zusätzliche eindeutige ID ermitteln und anbieten

        If (Me.PG_OOCDetail.SelectedObject IsNot Nothing) Then
            Dim TmpOOCDispRep As OOCConfigData.OOCDispRep

            TmpOOCDispRep = TryCast(Me.PG_OOCDetail.SelectedObject, OOCConfigData.OOCDispRep)
            If (TmpOOCDispRep IsNot Nothing) Then
                Dim LoopID As Integer
                LoopID = TmpOOCDispRep.ID

                ' The loop ends at the first ID whose string is not a key in OOCDispRepColl, and
                ' that ID is always greater than the starting one.
                Do                              'bis gültige unused ID gefunden, also diese nicht im Index/Collection vorhanden ist:
                    LoopID += 1
                    If (Not Me.pOOCConfigData.OOCDispRepColl.Contains(LoopID.ToString)) Then
                        'ID noch nicht verwendet
                        TmpOOCDispRep.ID = LoopID             'dann einsetzen
                        ' Assigning SelectedObject again makes the PropertyGrid redisplay the
                        ' changed ID.
                        Me.PG_OOCDetail.SelectedObject = TmpOOCDispRep
                        Exit Do
                    End If
                Loop
            End If
        End If
    End Sub


    ''' <summary>
    ''' Stores the DispRep from the property grid as a new record. The ID must be greater than 0 and
    ''' not yet a key. The name must not be blank and must not match any existing DispRep name,
    ''' ignoring case. The new record is written with saveDispRepToDB.
    ''' </summary>
    Private Sub CMD_OOCDispRepsList_SaveAsNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_OOCDispRepsList_SaveAsNew.Click
        'neuer Datensatz

        Dim LastMsgID As Long = MessagesLastID
        If (Me.PG_OOCDetail.SelectedObject IsNot Nothing) Then
            Dim TmpOOCDispRep As OOCConfigData.OOCDispRep

            TmpOOCDispRep = TryCast(Me.PG_OOCDetail.SelectedObject, OOCConfigData.OOCDispRep)
            If (TmpOOCDispRep IsNot Nothing) Then
                Dim ok As Boolean
                ok = True

                If (ok) Then
                    If (TmpOOCDispRep.ID <= 0) Then
                        MsgBox("Keine OoCDispRep-ID angegeben, muss > 0 sein!")
                        ok = False
                    ElseIf (Me.pOOCConfigData.OOCDispRepColl.Contains(TmpOOCDispRep.ID.ToString)) Then
                        MsgBox("OoCDispRep-ID existiert bereits!")
                        ok = False
                    End If
                End If
                If (ok) Then
                    If (TmpOOCDispRep.Name.Trim.Length > 0) Then
                        'ok
                        For Each TmpOOCDispRep2 As OOCConfigData.OOCDispRep In Me.pOOCConfigData.OOCDispRepColl
                            ' Unlike the overwrite handler, there is no same-ID exception here:
                            ' the record is new, so any equal name is a conflict.
                            If (TmpOOCDispRep2.Name.ToUpper = TmpOOCDispRep.Name.ToUpper) Then
                                MsgBox("OoCDispRep-Name existiert schon!")
                                ok = False
                                Exit For                                'Abbruch/Exit for
                            End If
                        Next
                    Else
                        MsgBox("Kein OoCDispRep-Name angegeben!")
                        ok = False
                    End If
                End If
                If (ok) Then
                    If (Me.pOOCConfigData.saveDispRepToDB(TmpOOCDispRep)) Then
                        'ok
                        Me.pObjectStructureModified = True
                        Me.ConfigDataControls_OOCDispRepsFillDGV()
                    Else
                        MessageAdd("Fehler beim Anlegen des Datensatzes für neue DispRep", "UC_OOCConfig.CMD_OOCDispReps_SaveAsNew_Click")
                    End If
                End If
            End If
        End If
        If (LastMsgID < MessagesLastID) Then
            MessagesShow(LastMsgID)
        End If
    End Sub

    ''' <summary>
    ''' Updates an existing DispRep. The ID must already be a key in OOCDispRepColl. The name may
    ''' equal only the record's own name. The record is written with
    ''' saveDispRepToDB_OverwriteExistingID.
    ''' </summary>
    Private Sub CMD_OOCDispRepsList_SaveOverWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_OOCDispRepsList_SaveOverWrite.Click
        'bestehenden Datensatz aktualisieren

        Dim LastMsgID As Long = MessagesLastID
        If (Me.PG_OOCDetail.SelectedObject IsNot Nothing) Then
            Dim TmpOOCDispRep As OOCConfigData.OOCDispRep

            TmpOOCDispRep = TryCast(Me.PG_OOCDetail.SelectedObject, OOCConfigData.OOCDispRep)
            If (TmpOOCDispRep IsNot Nothing) Then
                Dim ok As Boolean
                ok = True

                If (ok) Then
                    If (TmpOOCDispRep.ID <= 0) Then
                        MsgBox("Keine OoCDispRep-ID angegeben, muss > 0 sein!")
                        ok = False
                    ElseIf (Not Me.pOOCConfigData.OOCDispRepColl.Contains(TmpOOCDispRep.ID.ToString)) Then
                        MsgBox("OoCDispRep-ID existiert nicht, es kann daher nichts überschrieben/aktualisiert werden!")
                        ok = False
                    End If
                End If
                If (ok) Then
                    If (TmpOOCDispRep.Name.Trim.Length > 0) Then
                        'ok
                        For Each TmpOOCDispRep2 As OOCConfigData.OOCDispRep In Me.pOOCConfigData.OOCDispRepColl
                            If (TmpOOCDispRep2.Name.ToUpper = TmpOOCDispRep.Name.ToUpper) Then
                                ' An equal name on the same ID is the record being edited, so
                                ' renaming only the letter case, such as "roads" to "Roads", is
                                ' accepted.
                                If (TmpOOCDispRep2.ID <> TmpOOCDispRep.ID) Then
                                    MsgBox("OoCDispRep-Name existiert schon für andere DispRep-ID!")
                                    ok = False
                                    Exit For                                'Abbruch/Exit for
                                End If
                            End If
                        Next
                    Else
                        MsgBox("Kein OoCDispRep-Name angegeben!")
                        ok = False
                    End If
                End If
                If (ok) Then
                    If (Me.pOOCConfigData.saveDispRepToDB_OverwriteExistingID(TmpOOCDispRep)) Then
                        'ok
                        Me.pObjectStructureModified = True
                        Me.ConfigDataControls_OOCDispRepsFillDGV()
                    Else
                        MessageAdd("Fehler beim Anlegen des Datensatzes für neue DispRep", "UC_OOCConfig.CMD_OOCDispReps_SaveAsNew_Click")
                    End If
                End If
            End If
        End If
        If (LastMsgID < MessagesLastID) Then
            MessagesShow(LastMsgID)
        End If
    End Sub

    ''' <summary>
    ''' Same selection logic as the DispRep list, but keyed into OOCObjectColl. The property grid
    ''' shows the result of Clone2 on the stored OOCObject, not the entry itself.
    ''' </summary>
    Private Sub DGV_OOCObjectsList_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGV_OOCObjectsList.SelectionChanged
        Me.PG_OOCDetail.SelectedObject = Nothing

        If (Me.DGV_OOCObjectsList.SelectedCells.Count > 0) Then
            Dim TmpObj As Object

            TmpObj = Me.DGV_OOCObjectsList.SelectedCells(0).Value

            If (TmpObj IsNot Nothing) Then
                Dim TmpKey As String

                TmpKey = TmpObj.ToString

                If (TmpKey.Trim.Length > 0) Then
                    If (Val(TmpKey) > 0) Then               'prüfen, ob der Key als Wert > 0 gewertet werden kann

                        Dim TmpOOCObject As OOCConfigData.OOCObject
                        ' CType requires the collection entry for this key to be an OOCObject.
                        TmpOOCObject = CType(Me.pOOCConfigData.OOCObjectColl.Item(TmpKey), OOCConfigData.OOCObject).Clone2

                        Me.PG_OOCDetail.SelectedObject = TmpOOCObject
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same free-ID search as the DispRep NewID handler, but checked against the keys of
    ''' OOCObjectColl. The new ID is only shown; nothing is saved.
    ''' </summary>
    Private Sub CMD_OOCObjectsList_NewID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_OOCObjectsList_NewID.Click
        'neue zusätzliche eindeutige ID ermitteln und anbieten

        If (Me.PG_OOCDetail.SelectedObject IsNot Nothing) Then
            Dim TmpOOCObject As OOCConfigData.OOCObject

            TmpOOCObject = TryCast(Me.PG_OOCDetail.SelectedObject, OOCConfigData.OOCObject)
            If (TmpOOCObject IsNot Nothing) Then
                Dim LoopID As Integer
                LoopID = TmpOOCObject.ID

                Do                              'bis gültige unused ID gefunden, also diese nicht im Index/Collection vorhanden ist:
                    LoopID += 1
                    If (Not Me.pOOCConfigData.OOCObjectColl.Contains(LoopID.ToString)) Then
                        'ID noch nicht verwendet
                        TmpOOCObject.ID = LoopID             'dann einsetzen
                        Me.PG_OOCDetail.SelectedObject = TmpOOCObject
                        Exit Do
                    End If
                Loop
            End If
        End If
    End Sub


    ''' <summary>
    ''' Stores the object from the property grid as a new OOCObject. It uses the same ID and name
    ''' rules as the DispRep SaveAsNew handler, checked against OOCObjectColl, and writes with
    ''' saveObjectToDB.
    ''' </summary>
    Private Sub CMD_OOCObjectsList_SaveAsNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_OOCObjectsList_SaveAsNew.Click
        'neuer Datensatz

        Dim LastMsgID As Long = MessagesLastID
        If (Me.PG_OOCDetail.SelectedObject IsNot Nothing) Then
            Dim TmpOOCObject As OOCConfigData.OOCObject

            TmpOOCObject = TryCast(Me.PG_OOCDetail.SelectedObject, OOCConfigData.OOCObject)
            If (TmpOOCObject IsNot Nothing) Then
                Dim ok As Boolean
                ok = True

                If (ok) Then
                    If (TmpOOCObject.ID <= 0) Then
                        MsgBox("Keine OoCObject-ID angegeben, muss > 0 sein!")
                        ok = False
                    ElseIf (Me.pOOCConfigData.OOCObjectColl.Contains(TmpOOCObject.ID.ToString)) Then
                        MsgBox("OoCObject-ID existiert bereits!")
                        ok = False
                    End If
                End If
                If (ok) Then
                    If (TmpOOCObject.Name.Trim.Length > 0) Then
                        'ok
                        For Each TmpOOCObject2 As OOCConfigData.OOCObject In Me.pOOCConfigData.OOCObjectColl
                            If (TmpOOCObject2.Name.ToUpper = TmpOOCObject.Name.ToUpper) Then
                                MsgBox("OoCObject-Name existiert schon!")
                                ok = False
                                Exit For                                'Abbruch/Exit for
                            End If
                        Next
                    Else
                        MsgBox("Kein OoCObject-Name angegeben!")
                        ok = False
                    End If
                End If
                If (ok) Then
                    ' Here the list is refilled before pObjectStructureModified is set. Both
                    ' happen only after a successful save.
                    If (Me.pOOCConfigData.saveObjectToDB(TmpOOCObject)) Then
                        'ok
                        Me.ConfigDataControls_OOCObjectsListFillDGV()
                        Me.pObjectStructureModified = True
                    Else
                        MessageAdd("Fehler beim Anlegen des Datensatzes für neues OoCObject", "UC_OOCConfig.CMD_OOCObjectsList_SaveAsNew_Click")
                    End If
                End If
            End If
        End If
        If (LastMsgID < MessagesLastID) Then
            MessagesShow(LastMsgID)
        End If
    End Sub

    ''' <summary>
    ''' Updates an existing OOCObject. The ID must already be a key in OOCObjectColl, and the name
    ''' must not belong to an object with another ID. The record is written with
    ''' saveObjectToDB_OverwriteExistingID.
    ''' </summary>
    Private Sub CMD_OOCObjectsList_SaveOverWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_OOCObjectsList_SaveOverWrite.Click
        'bestehenden Datensatz aktualisieren

        Dim LastMsgID As Long = MessagesLastID
        If (Me.PG_OOCDetail.SelectedObject IsNot Nothing) Then
            Dim TmpOOCObject As OOCConfigData.OOCObject

            TmpOOCObject = TryCast(Me.PG_OOCDetail.SelectedObject, OOCConfigData.OOCObject)
            If (TmpOOCObject IsNot Nothing) Then
                Dim ok As Boolean
                ok = True

                If (ok) Then
                    If (TmpOOCObject.ID <= 0) Then
                        MsgBox("Keine OoCObject-ID angegeben, muss > 0 sein!")
                        ok = False
                    ElseIf (Not Me.pOOCConfigData.OOCObjectColl.Contains(TmpOOCObject.ID.ToString)) Then
                        MsgBox("OoCObject-ID existiert nicht, es kann daher nichts überschrieben/aktualisiert werden!")
                        ok = False
                    End If
                End If
                If (ok) Then
                    If (TmpOOCObject.Name.Trim.Length > 0) Then
                        'ok
                        For Each TmpOOCObject2 As OOCConfigData.OOCObject In Me.pOOCConfigData.OOCObjectColl
                            If (TmpOOCObject2.Name.ToUpper = TmpOOCObject.Name.ToUpper) Then
                                If (TmpOOCObject2.ID <> TmpOOCObject.ID) Then
                                    MsgBox("OoCObject-Name existiert schon für eine anderes OoCObject!")
                                    ok = False
                                    Exit For                                'Abbruch/Exit for
                                End If
                            End If
                        Next
                    Else
                        MsgBox("Kein OoCObject-Name angegeben!")
                        ok = False
                    End If
                End If

                If (ok) Then
                    If (Me.pOOCConfigData.saveObjectToDB_OverwriteExistingID(TmpOOCObject)) Then
                        Me.pObjectStructureModified = True
                        Me.ConfigDataControls_OOCObjectsListFillDGV()
                    Else
                        MessageAdd("Fehler beim Aktualisieren des Datensatzes für bestehendes OoCObject", "UC_OOCConfig.CMD_OOCObjectsList_SaveOverWrite_Click")
                    End If
                End If
            End If
        End If
        If (LastMsgID < MessagesLastID) Then
            MessagesShow(LastMsgID)
        End If
    End Sub

    ''' <summary>
    ''' Attribute selection works differently from the other lists. The selected cell value only
    ''' decides whether anything is selected. The record shown comes from the grid's
    ''' BindingSource.Current and is wrapped in OOCObjectAttributeForDisplay.
    ''' </summary>
    Private Sub DGV_OOCAttributesList_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGV_OOCAttributesList.SelectionChanged
        Me.PG_OOCDetail.SelectedObject = Nothing

        If (Me.DGV_OOCAttributesList.SelectedCells.Count > 0) Then
            Dim TmpObj As Object

            ' If reading the first selected cell throws, this is treated the same as an empty
            ' cell, and the property grid stays cleared.
            Try
                TmpObj = Me.DGV_OOCAttributesList.SelectedCells(0).Value
            Catch ex As Exception
                TmpObj = Nothing
            End Try

            If (TmpObj IsNot Nothing) Then
                Dim TmpRow As OOCConfigData.OOCObjectAttribute
                ' DataSource must be a BindingSource whose Current item is an OOCObjectAttribute;
                ' otherwise the CType calls throw.
                TmpRow = CType(CType(Me.DGV_OOCAttributesList.DataSource, BindingSource).Current, OOCConfigData.OOCObjectAttribute)

                If (TmpRow IsNot Nothing) Then
                    Me.PG_OOCDetail.SelectedObject = New OOCConfigData.OOCObjectAttributeForDisplay(TmpRow)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Offers the next free attribute ID. Candidates are checked against
    ''' pOOCConfigData.OOCObjectAttributeIDs, not against the selected object's OOCAttributeColl, so
    ''' the ID is unique across that one collection.
    ''' </summary>
    Private Sub CMD_OOCAttributesList_NewID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_OOCAttributesList_NewID.Click
        'neue zusätzliche eindeutige ID ermitteln und anbieten

        If (Me.PG_OOCDetail.SelectedObject IsNot Nothing) Then
            Dim TmpOOCAttribute As OOCConfigData.OOCObjectAttributeForDisplay

            TmpOOCAttribute = TryCast(Me.PG_OOCDetail.SelectedObject, OOCConfigData.OOCObjectAttributeForDisplay)
            If (TmpOOCAttribute IsNot Nothing) Then
                Dim LoopID As Integer
                LoopID = TmpOOCAttribute.ID

                Do                              'bis gültige unused ID gefunden, also diese nicht im Index/Collection vorhanden ist:
                    LoopID += 1
                    If (Not Me.pOOCConfigData.OOCObjectAttributeIDs.Contains(LoopID.ToString)) Then
                        'ID noch nicht verwendet
                        TmpOOCAttribute.ID = LoopID             'dann einsetzen
                        Me.PG_OOCDetail.SelectedObject = TmpOOCAttribute
                        Exit Do
                    End If
                Loop
            End If
        End If
    End Sub


    ''' <summary>
    ''' Stores the attribute from the property grid as a new record under an owning OOCObject. The
    ''' owner starts as the Tag of the selected tree node, so a node holding an OOCObject must be
    ''' selected; otherwise the DirectCast fails. The ID must be greater than 0 and not yet in
    ''' OOCObjectAttributeIDs.
    ''' </summary>
    Private Sub CMD_OOCAttributesList_SaveAsNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_OOCAttributesList_SaveAsNew.Click
        'neuer Datensatz

        Dim LastMsgID As Long = MessagesLastID
        If (Me.PG_OOCDetail.SelectedObject IsNot Nothing) Then
            Dim TmpOOCAttribute As OOCConfigData.OOCObjectAttributeForDisplay

            TmpOOCAttribute = TryCast(Me.PG_OOCDetail.SelectedObject, OOCConfigData.OOCObjectAttributeForDisplay)
            If (TmpOOCAttribute IsNot Nothing) Then
                Dim TmpOOCObject As OOCConfigData.OOCObject
                TmpOOCObject = DirectCast(Me.TREE_Hierarchy.SelectedNode.Tag, OOCConfigData.OOCObject)

                Dim ok As Boolean
                ok = True

                If (ok) Then
                    If (TmpOOCAttribute.ID <= 0) Then
                        MsgBox("Keine OoCAttribute-ID angegeben, muss > 0 sein!")
                        ok = False
                    ElseIf (Me.pOOCConfigData.OOCObjectAttributeIDs.Contains(TmpOOCAttribute.ID.ToString)) Then
                        MsgBox("OoCAttribute-ID existiert bereits!")
                        ok = False
                    End If
                End If

                If (ok) Then
                    ' If the attribute's OOCObjectID differs from the tree's object, that object
                    ' is used as owner instead. For example, the tree is on object 3 and
                    ' OOCObjectID is 5: object 5 is used if key "5" exists, otherwise the save is
                    ' rejected.
                    If (TmpOOCObject.ID <> TmpOOCAttribute.OOCObjectID) Then
                        If (Me.pOOCConfigData.OOCObjectColl.Contains(TmpOOCAttribute.OOCObjectID.ToString)) Then
                            'ok
                            TmpOOCObject = DirectCast(Me.pOOCConfigData.OOCObjectColl.Item(TmpOOCAttribute.OOCObjectID.ToString), OOCConfigData.OOCObject)
                        Else
                            MsgBox("OoCObject-ID ungültig, kein gültiges OoCObject für diese ID vorhanden!")
                            ok = False
                        End If
                    End If
                End If
                If (ok) Then
                    If (TmpOOCAttribute.Name.Trim.Length > 0) Then
                        'ok
                        For Each TmpOOCAttribute2 As OOCConfigData.OOCObjectAttribute In TmpOOCObject.OOCAttributeColl
                            ' The name is unique only within the owning object's OOCAttributeColl
                            ' and is read from each row's "Name" field, ignoring case. The loop
                            ' does not exit on a hit, so every duplicate shows its own MsgBox.
                            If (TmpOOCAttribute2("Name").ToString.ToUpper = TmpOOCAttribute.Name.ToUpper) Then
                                MsgBox("OoCAttribute-Name existiert schon für dieses OoCObject!")
                                ok = False
                            End If
                        Next
                    Else
                        MsgBox("Kein OoCAttribute-Name angegeben!")
                        ok = False
                    End If
                End If

                If (ok) Then
                    ' The attribute is saved and the list refilled for the owner resolved above,
                    ' which may be a different object than the one selected in the tree.
                    If (Me.pOOCConfigData.saveObjectAttributeToDB(TmpOOCObject, TmpOOCAttribute)) Then
                        'ok
                        Me.pObjectStructureModified = True
                        Me.ConfigDataControls_OOCAttributesFillDGV(TmpOOCObject)            'Refresh the shown AttributesList to include the just inserted Attribute with it's OOCObject-ID!
                    Else
                        MessageAdd("Fehler beim Anlegen des Datensatzes für neues OoCAttribute", "UC_OOCConfig.CMD_OOCAttributesList_SaveAsNew_Click")
                    End If
                End If
            End If
        End If
        If (LastMsgID < MessagesLastID) Then
            MessagesShow(LastMsgID)
        End If
    End Sub

    ''' <summary>
    ''' Updates an existing attribute. The owner is always the tree's selected OOCObject, because
    ''' the attribute's OOCObjectID is not checked here. The ID must already be in
    ''' OOCObjectAttributeIDs, and the name may repeat only on the row with the same ID.
    ''' </summary>
    Private Sub CMD_OOCAttributesList_SaveOverWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_OOCAttributesList_SaveOverWrite.Click
        'bestehenden Datensatz aktualisieren

        Dim LastMsgID As Long = MessagesLastID
        If (Me.PG_OOCDetail.SelectedObject IsNot Nothing) Then
            Dim TmpOOCAttribute As OOCConfigData.OOCObjectAttributeForDisplay

            TmpOOCAttribute = TryCast(Me.PG_OOCDetail.SelectedObject, OOCConfigData.OOCObjectAttributeForDisplay)
            If (TmpOOCAttribute IsNot Nothing) Then
                Dim TmpOOCObject As OOCConfigData.OOCObject
                TmpOOCObject = DirectCast(Me.TREE_Hierarchy.SelectedNode.Tag, OOCConfigData.OOCObject)

                Dim ok As Boolean
                ok = True

                If (ok) Then
                    If (TmpOOCAttribute.ID <= 0) Then
                        MsgBox("Keine OoCAttribute-ID angegeben, muss > 0 sein!")
                        ok = False
                    ElseIf (Not Me.pOOCConfigData.OOCObjectAttributeIDs.Contains(TmpOOCAttribute.ID.ToString)) Then
                        MsgBox("OoCAttribute-ID existiert nicht, es kann daher nichts überschrieben/aktualisiert werden!")
                        ok = False
                    End If
                End If

                If (ok) Then
                    If (TmpOOCAttribute.Name.Trim.Length > 0) Then
                        'ok
                        For Each TmpOOCAttribute2 As OOCConfigData.OOCObjectAttribute In TmpOOCObject.OOCAttributeColl
                            If (TmpOOCAttribute2("Name").ToString.ToUpper = TmpOOCAttribute.Name.ToUpper) Then
                                ' IDs are compared as strings: the row's "ID" field through
                                ' ToString, and the attribute's ID through ToString. For example,
                                ' 42 and 42 both give "42", so the row is treated as the record
                                ' itself.
                                If (TmpOOCAttribute2("ID").ToString <> TmpOOCAttribute.ID.ToString) Then
                                    MsgBox("OoCAttribute-Name existiert schon für dieses OoCObject!")
                                    ok = False
                                End If
                            End If
                        Next
                    Else
                        MsgBox("Kein OoCAttribute-Name angegeben!")
                        ok = False
                    End If
                End If

                If (ok) Then
                    If (Me.pOOCConfigData.saveObjectAttributeToDB_OverwriteExistingID(TmpOOCObject, TmpOOCAttribute)) Then
                        'ok
                        Me.pObjectStructureModified = True
                        Me.ConfigDataControls_OOCAttributesFillDGV(TmpOOCObject)            'Refresh the shown AttributesList to include the just updated Attribute with it's OOCObject-ID!
                    Else
                        MessageAdd("Fehler beim Aktualisieren des Datensatzes für OoCAttribute", "UC_OOCConfig.CMD_OOCAttributesList_SaveOverWrite_Click")
                    End If
                End If
            End If
        End If
        If (LastMsgID < MessagesLastID) Then
            MessagesShow(LastMsgID)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the configuration from the database. Unlike the save handlers, it takes no
    ''' MessagesLastID baseline and does no checks before reloading.
    ''' </summary>
    Private Sub CMD_OOCHierarchyReload_Click(sender As System.Object, e As System.EventArgs) Handles CMD_OOCHierarchyReload.Click
        Try
            ' Assigning the property its own value runs its setter again. Any exception is
            ' recorded with MessageAdd and shown.
            Me.ConfigData = Me.ConfigData
        Catch ex As Exception
            MessageAdd("Fehler bei Einlesen der DatenbankConfig.)", "CMD_OOCHierarchyReload_Click", ex, MsgTypes.Err, True)
        End Try
    End Sub

End Class
