' Sets up a child form that lists imported accounting entries from the PRINOT table of dsIcpg in a
' read-only grid and lets the user confirm their processing. Init stores the menu, app, call
' parameters and company, then builds the designer controls. InitEntity binds the entity object
' and subscribes to its RemoteEvent. Load calls InitControls, binds the grid through dcIcpg, and
' shows or hides columns and toolbar items according to flags on the entity. Elabora validates the
' error-free rows through the entity's checks, then saves them and reports the outcome to the
' caller through oCallParams. The same bPar2 flag decides whether closing asks for confirmation.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLE__APP
Imports SytaVan.CLE__RPCN
Imports SytaVan.CLE__CLDP.TI__MSG
Imports SytaVan.CLE__MENU
Imports SytaVan.CLN__LICENZE

Partial Public Class FRMTXICPG
    Inherits FRM__CHIL


#Region " Form Init "

    ''' <summary>
    ''' Stores the caller's references before InitializeComponent runs. Fixing MinimumSize to Size
    ''' afterwards keeps the window from shrinking below its designed size.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        '---------------------------------------------------------------------------------------------------------
        oMenu = Menu
        ' oApp comes from the menu, so Menu must not be Nothing. This line sits outside any Try,
        ' so a null Menu throws to the caller.
        oApp = oMenu.App
        oCallParams = Param

        ' A non-empty Ditta overrides the app's company. For example, Ditta = "" falls back to
        ' oApp.Ditta.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        'Inserimento controlli per gestione coloritura righe dataview
        GctlTipoDoc = ""

        '-----------------------------------------------------------------------
        InitializeComponent()

        '------------------------------------------------------------------------------------
        MinimumSize = Size

        ' There is no failure path here, so the result is always True.
        Return True
    End Function

    ''' <summary>
    ''' Must run before the form loads, because Load and Elabora dereference ocleIcpg for nIvaDiff,
    ''' bCa, bCa2 and the validation methods. Errors are logged through GestError rather than
    ''' rethrown.
    ''' </summary>
    Public Overridable Sub InitEntity(ByRef cleIcpg As CLETXIEDF)
        '------------------------------------------------------
        Try

            ocleIcpg = cleIcpg
            ' Events raised by the entity are routed to GestisciEventiEntity for as long as this
            ' form holds the subscription.
            AddHandler ocleIcpg.RemoteEvent, AddressOf GestisciEventiEntity

        Catch ex As Exception
            Dim sMsgErr As String = ""
            sMsgErr = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' Setup runs between InitControlsBeginEndInit(Me, False) and InitControlsBeginEndInit(Me,
    ''' True). The closing call is outside the Try, so it still runs if a step in between fails.
    ''' </summary>
    Overridable Sub InitControls()
        '-------------------------------------------------
        Dim cn As DataTable

        InitControlsBeginEndInit(Me, False)

        Try
            '--------------------------------------------------
            'Inizializzo le immagini sui bottoni principale
            Try
                ' Glyph loading has its own empty Catch, so a missing image file leaves the button
                ' without an icon instead of aborting the rest of the setup.
                tlbElabora.GlyphPath = oApp.ChildImageDir & "\elabora.gif"
                tlbCancella.GlyphPath = oApp.ChildImageDir & "\delete.gif"
                tlbStrumenti.GlyphPath = oApp.ChildImageDir & "\options.gif"
                tlbGuida.GlyphPath = oApp.ChildImageDir & "\help.gif"
                tlbEsci.GlyphPath = oApp.ChildImageDir & "\exit.gif"
            Catch ex As Exception
            End Try
            tlbMain.NTSSetToolTip()

            'Setto il NTSGridView
            grvPngr.NTSMenuContext = tlbStrumenti
            ' Each caption goes through oApp.Tr with a numeric key and a default text.
            grvPngr.NTSSetParam(oMenu, oApp.Tr(Me, 128230022697645308, "VISUALIZZAZIONE REGISTRAZIONI IMPORTATE"))
            ' Series columns are limited to SerieMaxLen characters.
            pn_alfdoc.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022699050865, "Doc. serie"), SerieMaxLen)
            pn_alfpar.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022699519384, "Part. serie"), SerieMaxLen)
            ' The numeric arguments are format, length, minimum and maximum. The year here allows
            ' four digits, from 0 to 9999.
            pn_annpar.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022699363211, "Part. anno"), "0", 4, 0, 9999)
            ' Amount columns share the app-wide FormatImporti, a length of 20 and a range of
            ' -9999999999999 to 9999999999999.
            pn_avere.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022698738519, "Avere"), oApp.FormatImporti, 20, -9999999999999, 9999999999999)
            pn_avereval.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022700612595, "Avere val."), oApp.FormatImporti, 20, -9999999999999, 9999999999999)
            pn_causale.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 128230022698113827, "Caus."), 86)
            pn_conto.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 128230023078082736, "Conto"), 3)
            pn_controp.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 128230022699987903, "Contropartita"), 3)
            pn_dare.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022698582348, "Dare"), oApp.FormatImporti, 20, -9999999999999, 9999999999999)
            pn_dareval.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022700456422, "Dare val."), oApp.FormatImporti, 20, -9999999999999, 9999999999999)
            pn_datdoc.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022698894692, "Doc. data"))
            pn_datfin.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022701081114, "Dt. fin c.e."))
            pn_datini.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022700924941, "Dt. in. c.e."))
            ' Unlike the other date columns, pn_datreg passes an extra False.
            pn_datreg.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022697957654, "Data registrazione"), False)
            pn_descauc.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022698426173, "Des. Causale"), 40)
            pn_descr.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022699831730, "Descrizione"), 255, True)
            pn_dtcomiva.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022701861979, "Dt. comp IVA"))
            pn_dtvaluta.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022700768768, "DT. valuta"))
            pn_escomp.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022698582346, "Es. comp."), "0", 4, 0, 9999)
            pn_numdoc.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022699207038, "Doc. num."), "0", 9, 0, 999999999)
            pn_numpar.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022699675557, "Part. num."), "0", 9, 0, 999999999)
            pn_numpro.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022700144076, "Prot."), "0", 9, 0, 999999999)
            ' Unlike the other counters, pn_numreg is given no minimum or maximum.
            pn_numreg.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022698270000, "Num. registraz."), "0", 9)
            pn_opnome.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022701393460, "Operatore"), 20, True)
            pn_riga.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022697801481, "Riga"), "0", 9, 0, 999999999)
            pn_ultagg.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022701237287, "Dt. ins./modif."))

            xx_conto.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022703267536, "Descrizione conto"), 40)
            xx_controp.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022703267776, "Descrizione contropartita"), 40)
            xx_errore.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022703267537, "Errore"), 200)
            ' Check columns map the checked and unchecked states to stored values. xx_flci stores
            ' "1" or " ", the two flag columns store "S" or " ", and the last three store "S" or
            ' "N".
            xx_flci.NTSSetParamCHK(oMenu, oApp.Tr(Me, 128230022703267538, "Flag CA"), "1", " ")
            xx_flagritenuta.NTSSetParamCHK(oMenu, oApp.Tr(Me, 128230022703267539, "Flag ritenuta"), "S", " ")
            xx_flagnotula.NTSSetParamCHK(oMenu, oApp.Tr(Me, 128230022703167539, "Flag notula"), "S", " ")
            xx_spezzascad.NTSSetParamCHK(oMenu, oApp.Tr(Me, 128230022703267540, "Spezza scadenza"), "S", "N")
            xx_creascadenza.NTSSetParamCHK(oMenu, oApp.Tr(Me, 128230022703267640, "Crea scadenza"), "S", "N")
            xx_ivadifferita.NTSSetParamCHK(oMenu, oApp.Tr(Me, 128230022747267640, "IVA Esig. Diff."), "S", "N")

            'Creo il combo
            cn = New DataTable
            ' The lookup table for the combo: cod holds the stored value and val holds the
            ' displayed text.
            cn.Columns.Add("cod", GetType(String))
            cn.Columns.Add("val", GetType(String))

            cn.Rows.Add(New Object() {"N", "(Nessuna)"})
            cn.Rows.Add(New Object() {"S", "Periodo di compet. econ."})
            cn.Rows.Add(New Object() {"D", "Data compet. Econ."})
            cn.Rows.Add(New Object() {"I", "Data compet. Iva"})
            cn.Rows.Add(New Object() {"V", "Data Valuta"})
            ' Marks the five rows as unchanged, so the lookup table carries no pending additions.
            cn.AcceptChanges()

            ' The combo shows "val" and writes "cod". For example, choosing "Data Valuta" stores
            ' "V".
            xx_accperi.NTSSetParamCMB(oMenu, oApp.Tr(Me, 128230022747123440, "Richiedi date"), cn, "val", "cod")

            'Setto il campo NTSAllowInsert a false
            grvPngr.Enabled = True
            ' Rows cannot be added or deleted from the grid; the content comes only from dsIcpg.
            grvPngr.NTSAllowInsert = False
            grvPngr.NTSAllowDelete = False

            ' Registers these five column names as per-row back-colour sources for the grid.
            grvPngr.AddColumnBackColor("backcolor_pn_datini")
            grvPngr.AddColumnBackColor("backcolor_pn_datfin")
            grvPngr.AddColumnBackColor("backcolor_pn_ieddatregr")
            grvPngr.AddColumnBackColor("backcolor_pn_iednumregr")
            grvPngr.AddColumnBackColor("backcolor_pn_iedrigaregr")

            ' Every column is disabled after its parameters are set, so the grid stays view-only.
            For Each cCol As NTSGridColumn In grvPngr.Columns
                cCol.Enabled = False
            Next

            ' aggiunto per eventuali scripting client
            NTSScriptExec("InitControls", Me, Nothing)

        Catch ex As Exception
            Dim sMsgErr As String = ""
            sMsgErr = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try

        InitControlsBeginEndInit(Me, True)

    End Sub

    ''' <summary>
    ''' InitControls must run before the data binding, so the columns are configured before the grid
    ''' receives data.
    ''' </summary>
    Public Overridable Sub FRMTXICPG_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '----------------------------------------------------------------------------

        Try
            InitControls()

            ' dcIcpg wraps the PRINOT table and becomes the grid's DataSource below. PRINOT must
            ' already exist in dsIcpg; otherwise the exception is logged by the Catch.
            dcIcpg.DataSource = dsIcpg.Tables("PRINOT")

            '-----------------------------------------------------------------------------------
            'Gestione colore farlocca
            For Each dr As DataRow In dsIcpg.Tables("PRINOT").Rows
                ' Runs once per row before AcceptChanges, so any values written while colouring
                ' are not left as pending changes.
                AssegnaColoriGriglia(dr)
            Next

            ' Clears the row states after colouring, so later edits are the only changes the
            ' DataSet reports.
            dsIcpg.AcceptChanges()

            'Setto la DataSource della griglia
            grPngr.DataSource = dcIcpg

            'Setto le Rules
            GctlSetRoules()

            'Proprietà basilari del grid
            grvPngr.ColumnPanelRowHeight = 35
            'Settata una visibilità false per passare l'excel
            GctlSetVisEnab(pn_controp, False)
            ' These four columns stay hidden and disabled for every dataset.
            GctlSetVisEnab(pn_descr, False)
            GctlSetVisEnab(pn_datini, False)
            GctlSetVisEnab(pn_datfin, False)

            ' With nIvaDiff = -1 the three deferred-VAT columns are not made visible, and the
            ' toolbar button for selecting those invoices is hidden.
            If ocleIcpg.nIvaDiff <> -1 Then
                GctlSetVisEnab(pn_ieddatregr, True)
                GctlSetVisEnab(pn_iednumregr, True)
                GctlSetVisEnab(pn_iedrigaregr, True)
            Else
                tlbSelezFattIvaEsigDiff.Visible = False
            End If

            ' Only when both bCa and bCa2 are False are the analytic toolbar button and the
            ' xx_flci column hidden and disabled.
            If Not ocleIcpg.bCa And Not ocleIcpg.bCa2 Then
                tlbContabAnalitica.Enabled = False
                tlbContabAnalitica.Visible = False

                xx_flci.Enabled = False
                xx_flci.Visible = False
            End If

        Catch ex As Exception
            Dim sMsgErr As String = ""
            sMsgErr = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)

        End Try

    End Sub

    ''' <summary>
    ''' While bPar2 is False, closing asks for confirmation, and answering No cancels the close.
    ''' Elabora sets bPar2 to True before calling Me.Close, so closing after processing does not
    ''' prompt.
    ''' </summary>
    Public Overridable Sub FRMTXICPG_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '-------------------------------------------------------------------------------------------------
        Try
            If Not oCallParams.bPar2 Then
                If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 128230022698270002, "Si è sicuri di voler annullare la seguente elaborazione?")) = Windows.Forms.DialogResult.No Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Dim sMsgErr As String = ""
            sMsgErr = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)

        End Try
    End Sub

    ''' <summary>
    ''' Releases the binding source and the DataSet; any error during disposal is ignored.
    ''' </summary>
    Public Overridable Sub FRMTXICPG_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            dcIcpg.Dispose()
            dsIcpg.Dispose()

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region " TB Elabora "
    ''' <summary>
    ''' Runs a chain of validations, each able to abort the whole run, then asks for confirmation
    ''' and saves.
    ''' </summary>
    Public Overridable Sub tlbElabora_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbElabora.ItemClick
        '--------------------------------------------------------------------------------------------------------------------------------------------
        Dim bFlagEsiste As Boolean
        Dim sCervellini As String
        Dim n As Integer
        Dim oMsgBox As FRMTXMSGB

        Try
            ' Checks whether the competence dates were changed, before any row is validated.
            ControllaSeDateCompetenzaVariate()

            ' The PAGCOMP check applies only when that table exists. A single row with rtp_progr=0
            ' blocks the run, and nothing is saved.
            If dsIcpg.Tables.Contains("PAGCOMP") Then
                If dsIcpg.Tables("PAGCOMP").Select("rtp_progr=0").Length > 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 128153371091538339, "Gestione ritenute/percipienti: ATTENZIONE: esistono in griglia delle registrazioni" & vbCrLf & _
                                            "che non hanno agganciata una ritenuta dove invece è prevista." & vbCrLf & _
                                            "Occorre eliminare tale registrazione o selezionare la ritenuta" & vbCrLf & _
                                            "prima di poter procedere con l'elaborazione."))
                    Exit Sub
                End If
            End If

            bFlagEsiste = False
            sCervellini = ""
            ' Rows with a non-empty xx_errore are skipped completely: they are not validated, not
            ' counted and not saved, as the confirmation text below says.
            For n = 0 To dsIcpg.Tables("PRINOT").Rows.Count - 1
                If Trim(NTSCStr(dsIcpg.Tables("PRINOT").Rows(n).Item("xx_errore"))) = "" Then
                    ' The first three checks are blocking. The first failing row shows its message
                    ' and exits, so no row is saved.
                    If Not ocleIcpg.ControllaDateCompEconomica(dsIcpg.Tables("PRINOT").Rows(n)) Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 128153371091538123, "Attenzione la registrazione numero |" & NTSCStr(dsIcpg.Tables("PRINOT").Rows(n).Item("pn_numreg")) & "| in data |" & NTSCDate(dsIcpg.Tables("PRINOT").Rows(n).Item("pn_datreg")) & " presenta date di competenza economica non corrette." & vbCrLf & "Occorre eliminare tale registrazione o correggere le date di competenza economica."))
                        Exit Sub
                    End If

                    If Not ocleIcpg.ControllaSeRigaConCADCCompilata(dsIcpg.Tables("PRINOT").Rows(n)) Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 128153371091538124, "Attenzione la registrazione numero |" & NTSCStr(dsIcpg.Tables("PRINOT").Rows(n).Item("pn_numreg")) & "| in data |" & NTSCDate(dsIcpg.Tables("PRINOT").Rows(n).Item("pn_datreg")) & " alla riga |" & NTSCStr(dsIcpg.Tables("PRINOT").Rows(n).Item("pn_riga")) & "| richiede la compilazione della contabilità analitica." & vbCrLf & "Eliminare tale registrazione o integrare la riga con le informazioni relative alla contabilità" & ChrW(160) & " analitica." & vbCrLf & vbCrLf & "NB: se necessario la compilazione del dettaglio dell'analitica può essere automatizzato, ma occorre specificare sul conto di CG una opportuna ripartizione CA. Inoltre nel caso della CADC la causale CG deve avere specificate le causali CA sia dare che avere."))
                        Exit Sub
                    End If

                    If Not ocleIcpg.ControllaImportoFraCgCa(dsIcpg.Tables("PRINOT").Rows(n)) Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 128153371091008124, "Attenzione la registrazione numero |" & NTSCStr(dsIcpg.Tables("PRINOT").Rows(n).Item("pn_numreg")) & "| in data |" & NTSCDate(dsIcpg.Tables("PRINOT").Rows(n).Item("pn_datreg")) & " alla riga |" & NTSCStr(dsIcpg.Tables("PRINOT").Rows(n).Item("pn_riga")) & "| l'importo di contabilità generale non quadra con l'importo definito in analitica." & vbCrLf & "Eliminare tale registrazione o integrare la riga con le informazioni relative alla contabilità analitica."))
                        Exit Sub
                    End If

                    ' This check only warns. A failing row adds a line such as "Reg n° '12' riga
                    ' '3' del <date>" to sCervellini, and the loop continues.
                    If Not ocleIcpg.ControllaDateCompentenzaSeUgualiFraCgCa(dsIcpg.Tables("PRINOT").Rows(n)) Then
                        sCervellini &= "Reg n° '" & NTSCStr(dsIcpg.Tables("PRINOT").Rows(n).Item("pn_numreg")) & "' riga '" & NTSCStr(dsIcpg.Tables("PRINOT").Rows(n).Item("pn_riga")) & "' del " & NTSCDate(dsIcpg.Tables("PRINOT").Rows(n).Item("pn_datreg")) & vbCrLf
                    End If

                    ' Becomes True once at least one row without errors has passed the blocking
                    ' checks.
                    bFlagEsiste = True
                End If
            Next

            ' All collected mismatches are shown together in one modal dialog. Processing then
            ' continues, whatever the user does in that dialog.
            If sCervellini <> "" Then
                oMsgBox = Nothing
                oMsgBox = CType(NTSNewFormModal("FRMTXMSGB"), FRMTXMSGB)
                ' The message form gets a fresh, empty CLE__CLDP and the same company as this
                ' form.
                oMsgBox.Init(oMenu, New CLE__CLDP, DittaCorrente)

                oMsgBox.mbLog.Text = "Attenzione le seguenti registrazioni hanno date di inizio e fine competenza diverse da quelle indicate nel dettaglio dell'analitica:" & vbCrLf
                oMsgBox.mbLog.Text &= sCervellini
                oMsgBox.ShowDialog()
            End If

            If bFlagEsiste Then
                If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 128230022698270001, "Procedere con l'elaborazione dei record presentati in griglia?" & vbCrLf & "NB: verranno elaborate solo registrazioni che non presantano segnalzioni d'errore.")) = Windows.Forms.DialogResult.Yes Then
                    ' Returns pn_ultagg from row 0 to the caller, even if that row has an error.
                    ' The row exists because bFlagEsiste implies at least one row.
                    oCallParams.ctlPar1 = NTSCDate(dsIcpg.Tables("PRINOT").Rows(0).Item("pn_ultagg"))

                    ' bPar1 reports whether the save succeeded. bPar2 is set to True in both
                    ' cases, so the Close below skips the confirmation in FormClosing.
                    If ocleIcpg.SalvaDatiImportati(DittaCorrente, dsIcpg) Then
                        oCallParams.bPar1 = True
                        oCallParams.bPar2 = True
                    Else
                        oCallParams.bPar1 = False
                        oCallParams.bPar2 = True
                    End If
                    Me.Close()
                End If
            Else
                ' Reached when the table is empty or every row has an error.
                oApp.MsgBoxErr("Non ci sono registrazioni da elaborare.")
            End If

        Catch ex As Exception
            Dim sMsgErr As String = ""
            sMsgErr = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub
#End Region


End Class
