' Declares the fields of a designer-generated partial UserControl: WithEvents buttons, tab pages,
' data grids and a status-bar panel and label, plus a configuration object, two typed lists,
' shared grid cell styles, a Graphics and Pen pair and a shared Rectangle.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UC_OOCConfig
	Inherits System.Windows.Forms.UserControl

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' WithEvents lets methods bind to each button's events through Handles clauses, and Friend
	''' makes these controls reachable from any code in the same assembly.
	''' </summary>
	Friend WithEvents CMD_OpenCloseGridItemGroups As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents Button5 As System.Windows.Forms.Button
	Friend WithEvents CMD_DrawFunc_FillSingleBlocks3D As System.Windows.Forms.Button
	Friend WithEvents CMD_DrawFunc_FillSingleBlocks As System.Windows.Forms.Button
	Friend WithEvents CMD_DrawFunc_Geom3D_DgmGrading As System.Windows.Forms.Button
	Friend WithEvents CMD_DrawFunc_Geom3D_SymbFollowLine3D As System.Windows.Forms.Button
	Friend WithEvents CMD_OOCThemesList_SaveAsNew As Button
	Friend WithEvents CMD_OOCDispRepsList_SaveAsNew As Button
	Friend WithEvents CMD_OOCThemesList_SaveOverWrite As Button
	Friend WithEvents CMD_OOCDispRepsList_SaveOverWrite As Button
	Friend WithEvents TABMain_OOCObject As TabPage
	Friend WithEvents DGV_OOCObjectsList As DataGridView
	Friend WithEvents CMD_OOCObjectsList_SaveOverWrite As Button
	Friend WithEvents CMD_OOCObjectsList_SaveAsNew As Button
	Friend WithEvents CMD_OOCObjectsList_Erase As Button
	Friend WithEvents CMD_OOCThemesList_NewID As Button
	Friend WithEvents CMD_OOCDispRepsList_NewID As Button
	Friend WithEvents CMD_OOCObjectsList_NewID As Button
	Friend WithEvents TABMain_OOCObjectAttribute As TabPage
	Friend WithEvents DGV_OOCAttributesList As DataGridView
	Friend WithEvents CMD_OOCAttributesList_NewID As Button
	Friend WithEvents CMD_OOCAttributesList_SaveOverWrite As Button
	Friend WithEvents CMD_OOCAttributesList_SaveAsNew As Button
	Friend WithEvents CMD_OOCAttributesList_Erase As Button
	Friend WithEvents PAN_Statusbar As Panel
	Friend WithEvents L_Statusbar As Label

	'*************************************
	'Zentrale Variablen
	Private pOOCConfigData As OOCConfig.OOCConfigData 'OOCConfig-Daten

	''' <summary>
	''' Both lists hold types nested in OOCConfigData and, like pOOCConfigData, stay Nothing until
	''' assigned.
	''' </summary>
	Private pOOCDisprepList As List(Of OOCConfig.OOCConfigData.OOCDispRep)
	Private pOOCObjectList As List(Of OOCConfig.OOCConfigData.OOCObject)

	'Format für Datagrid
	Private Shared pGridStyle1 As DataGridViewCellStyle
	''' <summary>
	''' Being Shared, each style object is one instance for every instance of this control, so a
	''' change to it reaches all grids that use it.
	''' </summary>
	Private Shared pGridStyle2 As DataGridViewCellStyle
	Private Shared pGridStyle3 As DataGridViewCellStyle
	''' <summary>
	''' As a Const, this indent is fixed at compile time and cannot be changed at run time.
	''' </summary>
	Private Const pGridStyle3TextIndent As Integer = 30

	'*******************************************
	'Für die Gestaltwiedergabe
	Private pGr As Drawing.Graphics
	Private pGrPen As Drawing.Pen

	'Für´s aktualisieren und Prüfen, ob eine Gesamthierarchie eines OOCObjekts kreisfrei ist

	'Für´s Handling des DataGridView-Feldes, um das Speichern eines Objekt zu vereinfachen.
	Private Shared pSaveRec As Rectangle

End Class
