Partial Public Class UC_OOCConfig
  Inherits System.Windows.Forms.UserControl

  Private pChangesNotSaved As Boolean = False
  Private pBindingEventsEnabled As Boolean = True
  Private pObjectStructureModified As Boolean = False

  ''' <summary>
  ''' Shared, so every instance of this control reads and writes one drag position; -1 means no
  ''' previous row or cell.
  ''' </summary>
  Private Shared pDragPrevRowIndex As Integer = -1
  Private Shared pDragPrevCellIndex As Integer = -1

  'Recently draw cells indexes 
  Private pPGDrawFunc_CellRowIndex As Integer = -1
  Private pPGDrawFunc_CellColIndex As Integer = -1

  Public Sub New()
    InitializeComponent()
  End Sub

  'UserControl overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' components stays Nothing when the designer created no components, hence the check.
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    ' The pen lives as long as the control, since myFinalize leaves it usable for a new ConfigData.
    If disposing AndAlso pGrPen IsNot Nothing Then pGrPen.Dispose()
    MyBase.Dispose(disposing)
  End Sub

End Class
