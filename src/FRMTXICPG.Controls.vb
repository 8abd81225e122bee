' Declares the toolbar items and grid columns of a form derived from FRM__CHIL, each held
' WithEvents so Handles clauses in other parts of the class can receive their events.
Partial Public Class FRMTXICPG
    Inherits FRM__CHIL

  Public WithEvents tlbEsci As SytaVan.NTSBarButtonItem
  Public WithEvents tlbGuida As SytaVan.NTSBarButtonItem
  Public WithEvents tlbMain As SytaVan.NTSBar
  Public WithEvents tlbSelezNotula As SytaVan.NTSBarButtonItem
  Public WithEvents tlbStrumenti As SytaVan.NTSBarSubItem

  Public WithEvents xx_conto As SytaVan.NTSGridColumn

  Public WithEvents xx_errore As SytaVan.NTSGridColumn

  Public WithEvents xx_flci As SytaVan.NTSGridColumn

  Public WithEvents xx_flagritenuta As SytaVan.NTSGridColumn

End Class
