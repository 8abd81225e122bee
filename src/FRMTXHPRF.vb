Imports SytaVan.CLN__STD

''' <summary>Picker of the open invoices of an account: withholding ("R") or deferred VAT ("I").</summary>
Public Class FRMTXHPRF
    Inherits FRM__CHIL
    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' Set this before the form loads. "R" chooses the withholding query and the "Ritenuta"
    ''' caption, and any other value chooses the deferred VAT query and the "IVA" caption.
    ''' </summary>
    Public strTipork As String = ""
    ''' <summary>
    ''' This is the caller's dataset. For "R" it must contain PAGCOMP with rtp_progr, and for other
    ''' values it is passed to CLETXIEDF.FatturaCollegata.
    ''' </summary>
    Public ds As DataSet
    Public dImporto As Decimal
    Public bIsNotaCred As Boolean
    Public bIsregIva As Boolean
    ''' <summary>
    ''' Only cmdOk sets this to True, and only when a row is focused. When it stays False, the
    ''' selection fields below keep their previous values.
    ''' </summary>
    Public bOk As Boolean
    Public strDatreg As String = ""
    Public lNumreg As Integer
    Public lRigareg As Integer
    ''' <summary>
    ''' For deferred VAT this is always 0, because that query selects a constant 0 as xx_progr.
    ''' </summary>
    Public lProgr As Integer
    Public dtFatt As DataTable

    ''' <summary>
    ''' When Ditta is empty, the company falls back to oApp.Ditta. This always returns True.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param
        DittaCorrente = If(Ditta <> "", Ditta, oApp.Ditta)
        GctlTipoDoc = ""
        InitializeComponent()
        ' Set after InitializeComponent, so the designer size becomes the smallest size the form
        ' can have.
        Me.MinimumSize = Me.Size
        Return True
    End Function

    Public Overridable Sub InitControls()
        InitControlsBeginEndInit(Me, False)
        Try
            grvFatt.NTSSetParam(oMenu, oApp.Tr(Me, 128230022698279501, "Fatture aperte"))
            xx_datreg.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022698279502, "Data reg."))
            xx_numreg.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022698279503, "Num. reg."), "0", 9)
            xx_riga.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022698279504, "Riga"), "0", 9)
            xx_numdoc.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022698279505, "Num. doc."), "0", 9)
            xx_datdoc.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022698279506, "Data doc."))
            xx_descr.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022698279507, "Descrizione"), 60)
            xx_totale.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022698279508, "Totale"), "#,##0.00", 15)
            ' strTipork must already be assigned, or this caption falls back to "IVA".
            xx_imposta.NTSSetParamNUM(oMenu, If(strTipork = "R", oApp.Tr(Me, 128230022698279509, "Ritenuta"), oApp.Tr(Me, 128230022698279510, "IVA")), "#,##0.00", 15)
            xx_residuo.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022698279511, "Da saldare"), "#,##0.00", 15)
            ' Every column is disabled, so the grid only picks a row and never edits one.
            For Each cCol As NTSGridColumn In grvFatt.Columns
                cCol.Enabled = False
            Next
            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        InitControlsBeginEndInit(Me, True)
    End Sub

    ''' <summary>The account's open withholdings (of credit notes when bIsNotaCred) or deferred-VAT
    ''' invoices not yet collected, less those that the preview already links.</summary>
    Public Overridable Sub FRMTXHPRF_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            InitControls()
            lbImporto.Text = oApp.Tr(Me, 128230022698279512, "Importo") & " " & dImporto.ToString("#,##0.00")
            ' lbConto.Text must hold the account number before Load runs, because NTSCInt converts
            ' it into the query parameter.
            If strTipork = "R" Then
                ' Only rows with ri_pagato < ri_totale are kept, and the remaining amount is
                ' ri_totale - ri_pagato. The credit-note filter is "S" or "N" depending on
                ' bIsNotaCred.
                dtFatt = HostDb.Query("SELECT ri_progr AS xx_progr, ri_datreg AS xx_datreg, ri_numreg AS xx_numreg, ri_riga AS xx_riga, ri_numdoc AS xx_numdoc, " &
                                      "ri_datdoc AS xx_datdoc, ri_descr AS xx_descr, ri_totale AS xx_totale, ri_ritenuta AS xx_imposta, ri_totale - ri_pagato AS xx_residuo " &
                                      "FROM ritenute WHERE codditt=@p0 AND ri_conto=@p1 AND ri_notacred=@p2 AND ri_pagato < ri_totale ORDER BY ri_datreg, ri_numreg",
                                      DittaCorrente, NTSCInt(lbConto.Text), If(bIsNotaCred, "S", "N"))
            Else
                ' Deferred VAT rows have no credit-note filter, and an invoice is open while
                ' id_incassato < id_totale.
                dtFatt = HostDb.Query("SELECT 0 AS xx_progr, id_datreg AS xx_datreg, id_numreg AS xx_numreg, id_riga AS xx_riga, id_numdoc AS xx_numdoc, " &
                                      "id_datdoc AS xx_datdoc, id_descr AS xx_descr, id_totale AS xx_totale, id_imposta AS xx_imposta, id_totale - id_incassato AS xx_residuo " &
                                      "FROM ivadiff WHERE codditt=@p0 AND id_conto=@p1 AND id_incassato < id_totale ORDER BY id_datreg, id_numreg", DittaCorrente, NTSCInt(lbConto.Text))
            End If
            ' The loop runs over the array from Select rather than over Rows, so deleting rows
            ' inside it does not disturb the iteration.
            For Each dr As DataRow In dtFatt.Select()
                ' A withholding is dropped when PAGCOMP already holds its progressive. A deferred
                ' VAT invoice is dropped when FatturaCollegata reports that it is already linked.
                If If(strTipork = "R", ds.Tables("PAGCOMP").Select("rtp_progr = " & NTSCInt(dr!xx_progr)).Length > 0,
                      CLETXIEDF.FatturaCollegata(ds, dr!xx_datreg, dr!xx_numreg, dr!xx_riga)) Then dr.Delete()
            Next
            ' Accepting the deletions removes those rows, so the grid shows only invoices that are
            ' still free.
            dtFatt.AcceptChanges()
            grFatt.DataSource = dtFatt
            GctlSetRoules()
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        ' With no focused row, OK does nothing and the form stays open.
        Dim dr As DataRow = grvFatt.NTSGetCurrentDataRow
        If dr Is Nothing Then Return
        bOk = True
        ' The registration date is passed back as text, and the caller joins it into its
        ' pipe-separated result.
        strDatreg = NTSCStr(dr!xx_datreg)
        lNumreg = NTSCInt(dr!xx_numreg)
        lRigareg = NTSCInt(dr!xx_riga)
        lProgr = NTSCInt(dr!xx_progr)
        Me.Close()
    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAnnulla.Click
        bOk = False
        Me.Close()
    End Sub
End Class
