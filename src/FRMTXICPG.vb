' A partial form class, derived from FRM__CHIL, that declares its grid columns, toolbar items and
' dock controls as WithEvents fields, plus a shared DataSet, a BindingSource and two object
' references for other code to fill. Only Dispose holds logic: it releases the components
' container before handing off to the base form.
Partial Public Class FRMTXICPG
    Inherits FRM__CHIL

    ''' <summary>
    ''' Declaring these grid columns and toolbar items WithEvents lets any handler bound with a
    ''' Handles clause attach to them automatically.
    ''' </summary>
    Public WithEvents xx_spezzascad As SytaVan.NTSGridColumn
    Public WithEvents xx_flagnotula As SytaVan.NTSGridColumn
    Public WithEvents xx_creascadenza As SytaVan.NTSGridColumn
    Public WithEvents tlbScaden As NTSBarMenuItem
    Public WithEvents xx_controp As SytaVan.NTSGridColumn
    Public WithEvents xx_ivadifferita As SytaVan.NTSGridColumn
    Public WithEvents tlbSelezFattIvaEsigDiff As NTSBarButtonItem
    Public WithEvents pn_ieddatregr As SytaVan.NTSGridColumn
    Public WithEvents pn_iednumregr As SytaVan.NTSGridColumn
    Public WithEvents pn_iedrigaregr As SytaVan.NTSGridColumn
    Public WithEvents xx_accperi As SytaVan.NTSGridColumn

    ''' <summary>
    ''' Declared without New, so the field is Nothing until something assigns it, and any use before
    ''' that raises a null reference error.
    ''' </summary>
    Public ocleIcpg As CLETXIEDF

    ''' <summary>
    ''' Like ocleIcpg, this starts as Nothing and holds a value only after an assignment.
    ''' </summary>
    Public oCallParams As CLE__CLDP

    ''' <summary>
    ''' Created at construction, so the field is never Nothing, but the DataSet starts with no
    ''' tables.
    ''' </summary>
    Public dsIcpg As New DataSet
    'Manager Master 
    Public dcIcpg As New BindingSource 'Nuovo BindingManagerClass

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True, and only if the container exists,
        ' since it may never have been created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the base form releases its own resources whatever
        ' the disposing flag.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

#Region "Codice inserito dalla Designer dei Winfo. Non modificarlo."
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents grPngr As SytaVan.NTSGrid
    Public WithEvents grvPngr As SytaVan.NTSGridView
    Public WithEvents NtsBarManager1 As NTSBarManager
    Public WithEvents pn_alfdoc As SytaVan.NTSGridColumn
    Public WithEvents pn_alfpar As SytaVan.NTSGridColumn
    Public WithEvents pn_annpar As SytaVan.NTSGridColumn
    Public WithEvents pn_avere As SytaVan.NTSGridColumn
    Public WithEvents pn_avereval As SytaVan.NTSGridColumn
    Public WithEvents pn_causale As SytaVan.NTSGridColumn
    Public WithEvents pn_conto As SytaVan.NTSGridColumn
    Public WithEvents pn_controp As SytaVan.NTSGridColumn
    Public WithEvents pn_dare As SytaVan.NTSGridColumn
    Public WithEvents pn_dareval As SytaVan.NTSGridColumn
    Public WithEvents pn_datdoc As SytaVan.NTSGridColumn
    Public WithEvents pn_datfin As SytaVan.NTSGridColumn
    Public WithEvents pn_datini As SytaVan.NTSGridColumn
    Public WithEvents pn_datreg As SytaVan.NTSGridColumn
    Public WithEvents pn_descauc As SytaVan.NTSGridColumn
    Public WithEvents pn_descr As SytaVan.NTSGridColumn
    Public WithEvents pn_dtcomiva As SytaVan.NTSGridColumn
    Public WithEvents pn_dtvaluta As SytaVan.NTSGridColumn
    Public WithEvents pn_escomp As SytaVan.NTSGridColumn
    Public WithEvents pn_numdoc As SytaVan.NTSGridColumn
    Public WithEvents pn_numpar As SytaVan.NTSGridColumn
    Public WithEvents pn_numpro As SytaVan.NTSGridColumn
    Public WithEvents pn_numreg As SytaVan.NTSGridColumn
    Public WithEvents pn_opnome As SytaVan.NTSGridColumn
    Public WithEvents pn_riga As SytaVan.NTSGridColumn
    Public WithEvents pn_ultagg As SytaVan.NTSGridColumn
    Public WithEvents pnGrid As SytaVan.NTSPanel
    Public WithEvents tlbCancella As SytaVan.NTSBarButtonItem
    Public WithEvents tlbContabAnalitica As NTSBarButtonItem
    Public WithEvents tlbElabora As NTSBarButtonItem

#End Region

End Class
