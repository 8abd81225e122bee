#Region "Imports"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports SytaVan.CLN__STD

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
#End Region

Partial Public Class FRMTXICPG
    Inherits SytaVan.FRM__CHIL

#Region " Codice Automatico "

#End Region

    ''' <summary>
    ''' Removes the focused entry from every in-memory table keyed by registration date and number.
    ''' Tables missing from dsIcpg are skipped. The AcceptChanges at the end takes the rows out of
    ''' the DataSet outright, so they stop being pending deletions.
    ''' </summary>
    Public Overridable Sub tlbCancella_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCancella.ItemClick
        Try
            ' se la griglia è vuota non faccio nulla
            If grvPngr.NTSGetCurrentDataRow Is Nothing Then Exit Sub

            ' chiede conferma
            If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 128230022698270004, _
               "Eliminare la registrazione correntemente selezionata in griglia?" & vbCrLf & _
               "Reg. num. |" & NTSCStr(grvPngr.NTSGetCurrentDataRow().Item("pn_numreg")) & "| del ") & _
                NTSCStr(grvPngr.NTSGetCurrentDataRow().Item("pn_datreg"))) = DialogResult.Yes Then

                Dim dvDelRows() As DataRow
                ' Read the key before any Delete. A row marked Deleted throws when its current
                ' values are read, and the focused grid row may be one of the rows deleted.
                Dim dDatreg As Date = NTSCDate(grvPngr.NTSGetCurrentDataRow().Item("pn_datreg"))
                Dim iNumreg As Integer = NTSCInt(grvPngr.NTSGetCurrentDataRow().Item("pn_numreg"))

                Dim i As Integer

                ' cancello la testata e le righe della registrazione contabile
                dvDelRows = dsIcpg.Tables("PRINOT").Select("pn_datreg=" & CStrSQL(dDatreg) & " AND pn_numreg= " & iNumreg)
                ' The loop runs over the array returned by Select, not over Rows. Marking a row
                ' Deleted therefore does not shift the indexes, and an empty match just skips the
                ' loop.
                For i = 0 To dvDelRows.Length - 1
                    dvDelRows(i).Delete()
                Next
                ' cancello le righe del prospetto competenze tabella pagcomp
                If dsIcpg.Tables.Contains("PAGCOMP") Then
                    ' Each child table is optional. The Contains check avoids an error when the
                    ' import did not load it.
                    dvDelRows = dsIcpg.Tables("PAGCOMP").Select("rtp_datreg=" & CStrSQL(dDatreg) & " AND rtp_numreg= " & iNumreg)
                    For i = 0 To dvDelRows.Length - 1
                        dvDelRows(i).Delete()
                    Next
                End If
                ' cancello le righe del prospetto competenze tabella priana
                If dsIcpg.Tables.Contains("PRIANA") Then
                    dvDelRows = dsIcpg.Tables("PRIANA").Select("pa_datreg=" & CStrSQL(dDatreg) & " AND pa_numreg= " & iNumreg)
                    For i = 0 To dvDelRows.Length - 1
                        dvDelRows(i).Delete()
                    Next
                End If
                ' cancello le righe del prospetto competenze tabella prianafull
                If dsIcpg.Tables.Contains("PRIANAFULL") Then
                    dvDelRows = dsIcpg.Tables("PRIANAFULL").Select("pa_datreg=" & CStrSQL(dDatreg) & " AND pa_numreg= " & iNumreg)
                    For i = 0 To dvDelRows.Length - 1
                        dvDelRows(i).Delete()
                    Next
                End If


                ' cancello le righe del prospetto competenze tabella priana2
                If dsIcpg.Tables.Contains("PRIANA2") Then
                    dvDelRows = dsIcpg.Tables("PRIANA2").Select("pa2_datreg=" & CStrSQL(dDatreg) & " AND pa2_numreg= " & iNumreg)
                    For i = 0 To dvDelRows.Length - 1
                        dvDelRows(i).Delete()
                    Next
                End If

                ' cancello le righe del prospetto competenze tabella priana2full
                If dsIcpg.Tables.Contains("PRIANA2FULL") Then
                    dvDelRows = dsIcpg.Tables("PRIANA2FULL").Select("pa2_datreg=" & CStrSQL(dDatreg) & " AND pa2_numreg= " & iNumreg)
                    For i = 0 To dvDelRows.Length - 1
                        dvDelRows(i).Delete()
                    Next
                End If

                ' cancello le righe del prospetto delle ritenute
                If dsIcpg.Tables.Contains("RITENUT") Then
                    dvDelRows = dsIcpg.Tables("RITENUT").Select("rt_datreg=" & CStrSQL(dDatreg) & " AND rt_numreg= " & iNumreg)
                    For i = 0 To dvDelRows.Length - 1
                        dvDelRows(i).Delete()
                    Next
                End If

                ' cancello le righe della tabella saldi
                If dsIcpg.Tables.Contains("SALDI") Then
                    dvDelRows = dsIcpg.Tables("SALDI").Select("rx_datreg=" & CStrSQL(dDatreg) & " AND rx_numreg= " & iNumreg)
                    For i = 0 To dvDelRows.Length - 1
                        dvDelRows(i).Delete()
                    Next
                End If


                ' Classicamente, faccio l'accept changes dopo la lettura in base dati.
                ' In questo caso dobbiamo farlo qui subito
                dsIcpg.AcceptChanges()
            End If

        Catch ex As Exception
            Dim ris As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Calls the focused-row handler with Nothing for both arguments, so that handler must not rely
    ''' on sender or e.
    ''' </summary>
    Public Overridable Sub tlbStrumenti_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStrumenti.ItemClick
        Try
            ' eventhandler della griglia forzato per la rivisualizzazione del footer
            grvPngr_NTSFocusedRowChanged(Nothing, Nothing)

        Catch ex As Exception
            Dim ris As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' The local oCallParams hides the form field of the same name, so the field is left untouched
    ''' here. The action runs only when all of these hold: the grid was the last focused control, a
    ''' row is focused, xx_errore is blank, pn_conto is non-zero and xx_flci is set.
    ''' </summary>
    Public Overridable Sub tlbContabAnalitica_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbContabAnalitica.ItemClick
        Dim ctr As Control = Nothing
        Dim dvLRow As DataRow = Nothing
        Dim oCallParams As New CLE__CLDP

        Try
            If Me.ocleIcpg Is Nothing Then Exit Sub

            ctr = Me.NTSLastControlFocussed()
            ' Toolbar clicks act only when the grid was the last focused control. Otherwise the
            ' focused row may not be what the user is working on.
            If Not ctr.Equals(Me.grPngr) Then Exit Sub
            If grvPngr.FocusedRowHandle < 0 Then Exit Sub

            ' in dvLRow recupero l'intera riga attiva, ossia la riga della griglia attiva (quella a fuoco)
            dvLRow = grvPngr.NTSGetCurrentDataRow()

            ' se la riga è in errore non effettuo la scrittura
            If Trim(NTSCStr(dvLRow("xx_errore"))) <> "" Then Exit Sub

            ' se non é indicato il conto non effettuo la scrittura
            If NTSCInt(dvLRow("pn_conto")) = 0 Then Exit Sub

            ' se non é indicato il flag xx_flci non effettuo la scrittura
            If NTSCStr(dvLRow("xx_flci")).Trim = "" Then Exit Sub

            ' controllo se le date di competenza sono variate
            ControllaSeDateCompetenzaVariate()

            oCallParams.ctlPar1 = Me.dsIcpg
            oCallParams.strPar1 = NTSCInt(dvLRow("pn_conto")).ToString
            oCallParams.strPar2 = NTSCInt(dvLRow("pn_controp")).ToString
            oCallParams.dPar1 = NTSCInt(dvLRow("pn_escomp"))
            ' nel decimale 4 metto eventuale valuta
            oCallParams.dPar4 = NTSCInt(dvLRow("pn_codvalu"))
            ' nel decimale 5 il cambio
            oCallParams.dPar5 = NTSCDec(dvLRow("pn_cambio"))
            ' metto nelle stringhe 4 e 5 le date di competenza
            oCallParams.strPar4 = dvLRow("pn_datini").ToString
            oCallParams.strPar5 = dvLRow("pn_datfin").ToString

            ' metto nel control2 parametro il numero di riga della prima nota
            oCallParams.ctlPar2 = NTSCInt(dvLRow("pn_riga")).ToString
            ' metto nel control3 parametro la data della prima nota
            oCallParams.ctlPar3 = NTSCDate(dvLRow("pn_datreg"))
            ' metto nel control4 parametro il numero della prima nota
            oCallParams.ctlPar4 = NTSCInt(dvLRow("pn_numreg"))
            ' l'eventuale recupero dell'id per il modulo TTASKS/TTPROESEC lo faccio solo se è il modulo di trouble ticketing é attivo
            Dim iTtproesecid As Integer = 0
            Dim iTtasksid As Integer = 0
            ' Both module bits must be set. Otherwise strOpen is sent as "0;0". The ids are
            ' reserved and released straight away, so only their numbers travel to the called
            ' form.
            If ((oMenu.ModuliDittaDitt(DittaCorrente) And 128) <> 0) And ((oMenu.ModuliDittaDitt(DittaCorrente) And 131072) <> 0) Then
                iTtproesecid = oMenu.GetTblInstId("TTPROESEC", False)
                iTtasksid = oMenu.GetTblInstId("TTTASKS", False)
                ' libero l'instanceid 
                oMenu.ResetTblInstId("TTPROESEC", False, iTtproesecid)
                oMenu.ResetTblInstId("TTTASKS", False, iTtasksid)
            End If
            ' metto nel campo strOpen gli eventuali instanceid per l'apertura della maschera da chiamare
            oCallParams.strOpen = iTtproesecid.ToString & ";" & iTtasksid.ToString

            ' A non-zero debit marks the line "D" and uses the debit amounts. Any other line,
            ' including one with both amounts zero, is sent as "A" with the credit amounts. The
            ' currency amount is filled only when pn_codvalu is non-zero; otherwise dPar3 is 0.
            If NTSCDec(dvLRow("pn_dare")) <> 0 Then
                oCallParams.dPar2 = NTSCDec(dvLRow("pn_dare"))
                If NTSCInt(dvLRow("pn_codvalu")) <> 0 Then
                    oCallParams.dPar3 = NTSCDec(dvLRow("pn_dareval"))
                Else : oCallParams.dPar3 = 0
                End If
                oCallParams.strPar3 = "D"
            Else
                oCallParams.dPar2 = NTSCDec(dvLRow("pn_avere"))
                If NTSCInt(dvLRow("pn_codvalu")) <> 0 Then
                    oCallParams.dPar3 = NTSCDec(dvLRow("pn_avereval"))
                Else : oCallParams.dPar3 = 0
                End If
                oCallParams.strPar3 = "A"
            End If

            ' bCa2 wins over bCa when both are set. If neither is set, no allocation form opens
            ' and only the focus is restored.
            If Me.ocleIcpg.bCa2 Then
                ' prima controllo se data inizio e data fine competenza sono uguali. In questo caso avviso che devono essere diverse per forza 
                If NTSCStr(dvLRow("xx_accperi")).Trim = "S" Then
                    ' Only accrual rows (xx_accperi = "S") need distinct dates. The check stops
                    ' here before any table is cleared or moved.
                    If NTSCDate(dvLRow("pn_datini")) = NTSCDate(dvLRow("pn_datfin")) Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 129297828790898438, _
                                      "Attenzione: le date di inizio e fine competenza devono essere diverse"))
                        Exit Sub
                    End If
                End If

                ' Example: numreg 15, numdoc 102, alfdoc "B" gives "PRIN;15;<pn_datdoc as
                ' text>;102;B".
                oCallParams.strParam = "PRIN;" & _
                                       NTSCInt(dvLRow("pn_numreg")) & ";" & _
                                       NTSCStr(dvLRow("pn_datdoc")) & ";" & _
                                       NTSCInt(dvLRow("pn_numdoc")) & ";" & _
                                       NTSCStr(dvLRow("pn_alfdoc"))

                oCallParams.Ditta = DittaCorrente()

                Dim dtCausale As DataTable = New DataTable
                oMenu.ValCodiceDb(NTSCStr(dvLRow("pn_causale")), NTSCStr(dvLRow("codditt")), "TABCAUC", "N", "", dtCausale, "", "", "")
                If oCallParams.strPar3 = "D" Then
                    oCallParams.ctlPar5 = NTSCInt(dvLRow("xx_codcacad"))
                    ' Rows(0) expects the causale to exist in TABCAUC. A zero on the line falls
                    ' back to the causale default: tb_codcacad for debit, tb_codcacaa for credit.
                    If NTSCInt(oCallParams.ctlPar5) = 0 Then oCallParams.ctlPar5 = NTSCInt(dtCausale.Rows(0).Item("tb_codcacad"))
                Else
                    oCallParams.ctlPar5 = NTSCInt(dvLRow("xx_codcacaa"))
                    If NTSCInt(oCallParams.ctlPar5) = 0 Then oCallParams.ctlPar5 = NTSCInt(dtCausale.Rows(0).Item("tb_codcacaa"))
                End If

                ' svuoto il dataset
                Me.dsIcpg.Tables("PRIANA2").Rows.Clear()
                ' The work table must hold only this line's rows before the move. Clear plus
                ' AcceptChanges leaves it empty with nothing pending.
                Me.dsIcpg.AcceptChanges()
                ' copio le righe dalla tabella "full"
                Dim dvDataFull() As DataRow = Me.dsIcpg.Tables("PRIANA2FULL").Select("pa2_datreg = " & _
                                     CDataSQL(NTSCDate(dvLRow("pn_datreg"))) & _
                                     " AND pa2_numreg = " & NTSCInt(dvLRow("pn_numreg")) & _
                                     " AND pa2_riga = " & NTSCInt(dvLRow("pn_riga")))
                Dim i As Integer
                ' Rows are moved, not copied. ImportRow puts a copy in PRIANA2 and Delete marks
                ' the original, and the AcceptChanges below removes it from PRIANA2FULL. The
                ' Select also filters on pa2_riga, so only this line's rows move.
                For i = 0 To dvDataFull.Length - 1
                    Me.dsIcpg.Tables("PRIANA2").ImportRow(dvDataFull(i))
                    dvDataFull(i).Delete()
                Next
                ' qui faccio accept changes perchè altrimenti se succede qualcosa ciao vecchi dati !!
                ' andrebbero cancellati dopo
                Me.dsIcpg.AcceptChanges()
                ' Qui chiama la maschera che gestisce il prospetto di contabilità analitica della riga
                oMenu.RunChild("SytaVan", "FRMCXPRIA", "", DittaCorrente(), "", "BNCXPRIA", oCallParams, "", True, True)
                ' al ritorno della maschera travaso le righe nella tabella "full" ed eseguo un AcceptChanges
                Dim i2 As Integer
                ' From the AcceptChanges above until this loop, the line's rows exist only in
                ' PRIANA2. If RunChild throws, this loop is skipped, and the next call of this
                ' action clears PRIANA2 before refilling it. So the copy-back must stay directly
                ' after RunChild.
                For i2 = 0 To Me.dsIcpg.Tables("PRIANA2").Rows.Count - 1
                    Me.dsIcpg.Tables("PRIANA2FULL").ImportRow(Me.dsIcpg.Tables("PRIANA2").Rows(i2))
                Next
                ' Faccio accept changes altrimenti se succede qualcosa ciao vecchi dati !!
                ' andrebbero cancellati dopo
                Me.dsIcpg.AcceptChanges()

            ElseIf Me.ocleIcpg.bCa Then
                ' svuoto il dataset
                Me.dsIcpg.Tables("PRIANA").Rows.Clear()
                Me.dsIcpg.AcceptChanges()
                ' copio le righe dalla tabella "full"
                Dim dvDataFull() As DataRow = Me.dsIcpg.Tables("PRIANAFULL").Select("pa_datreg = " & _
                                     CDataSQL(NTSCDate(dvLRow("pn_datreg"))) & _
                                     " AND pa_numreg = " & NTSCInt(dvLRow("pn_numreg")) & _
                                     " AND pa_riga = " & NTSCInt(dvLRow("pn_riga")))
                Dim i As Integer
                For i = 0 To dvDataFull.Length - 1
                    Me.dsIcpg.Tables("PRIANA").ImportRow(dvDataFull(i))
                    dvDataFull(i).Delete()
                Next
                ' qui faccio accept changes perchè altrimenti se succede qualcosa ciao vecchi dati !!
                ' andrebbero cancellati dopo
                Me.dsIcpg.AcceptChanges()

                ' Qui chiama la maschera che gestisce il prospetto di contabilità analitica della riga
                oMenu.RunChild("SytaVan", "FRMCIGSPA", "", DittaCorrente(), "", "BNCIGSPA", oCallParams, "", True, True)

                ' al ritorno della maschera travaso le righe nella tabella "full" ed eseguo un AcceptChanges
                Dim i2 As Integer
                ' Same rule as the PRIANA2 branch. Between the AcceptChanges above and this loop,
                ' the line's rows are held only in PRIANA. This loop is their only way back into
                ' PRIANAFULL.
                For i2 = 0 To Me.dsIcpg.Tables("PRIANA").Rows.Count - 1
                    Me.dsIcpg.Tables("PRIANAFULL").ImportRow(Me.dsIcpg.Tables("PRIANA").Rows(i2))
                Next
                ' Faccio accept changes altrimenti se succede qualcosa ciao vecchi dati !!
                ' andrebbero cancellati dopo
                Me.dsIcpg.AcceptChanges()
            End If

            ' Focus goes back to the grid so the next toolbar action passes the
            ' NTSLastControlFocussed check.
            Me.grPngr.Focus()

        Catch ex As Exception
            Dim ris As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbSelezNotula_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSelezNotula.ItemClick
        Dim ctr As Control = Nothing
        Dim dvLRow As DataRow = Nothing

        Try
            ' se il cleTxicpg non é inizializzato esce subito
            If Me.ocleIcpg Is Nothing Then Exit Sub

            ctr = Me.NTSLastControlFocussed()
            If Not ctr.Equals(Me.grPngr) Then Exit Sub
            If grvPngr.FocusedRowHandle < 0 Then Exit Sub

            ' in dvLRow recupero l'intera riga attiva, ossia la riga della griglia attiva (quella a fuoco)
            dvLRow = grvPngr.NTSGetCurrentDataRow()
            If dvLRow Is Nothing Then Exit Sub

            ' controllo se le date di competenza sono variate
            ControllaSeDateCompetenzaVariate()

            ' Prima controllo se la riga sulla quale é stato richiesta la selezione della notula é una "PagCompNotula"
            If NTSCStr(dvLRow("xx_flagnotula")) = "S" Then

                ' A "PagCompNotula" row goes to RitenutePag even when xx_errore is set. Other rows
                ' must be error-free and flagged as withholding rows before the same call below is
                ' reached.
                ocleIcpg.RitenutePag(NTSCInt(dvLRow("pn_conto")), dvLRow("xx_conto").ToString, 2, NTSCInt(dvLRow("pn_riga")), NTSCDec(dvLRow("pn_importo")), _
                                     dvLRow("pn_darave").ToString, False, dvLRow, False, False, NTSCStr(dvLRow("pn_datreg")), NTSCInt(dvLRow("pn_numreg")), "")
                ' esce
                Exit Sub
            End If

            ' se non é ancora inizializzata la riga di prima nota stockata nella selezione, esce subito
            If Trim(NTSCStr(dvLRow("xx_errore"))) <> "" Then Exit Sub

            ' RULE "La riga su cui si invoca la selezione notula deve essere una riga ritenuta da prima nota"
            If NTSCStr(dvLRow("xx_flagritenuta")) <> "S" Then Exit Sub


            ocleIcpg.RitenutePag(NTSCInt(dvLRow("pn_conto")), dvLRow("xx_conto").ToString, 2, NTSCInt(dvLRow("pn_riga")), NTSCDec(dvLRow("pn_importo")), _
                                 dvLRow("pn_darave").ToString, False, dvLRow, False, False, NTSCStr(dvLRow("pn_datreg")), NTSCInt(dvLRow("pn_numreg")), "")

        Catch ex As Exception
            Dim ris As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbSelezFattIvaEsigDiff_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSelezFattIvaEsigDiff.ItemClick
        Dim ctr As Control = Nothing
        Dim dvLRow As DataRow = Nothing

        Try
            ' se il cleTxicpg non é inizializzato esce subito
            If Me.ocleIcpg Is Nothing Then Exit Sub

            ctr = Me.NTSLastControlFocussed()
            If Not ctr.Equals(Me.grPngr) Then Exit Sub
            If grvPngr.FocusedRowHandle < 0 Then Exit Sub

            ' in dvLRow recupero l'intera riga attiva, ossia la riga della griglia attiva (quella a fuoco)
            dvLRow = grvPngr.NTSGetCurrentDataRow()
            If dvLRow Is Nothing Then Exit Sub

            ' controllo se le date di competenza sono variate
            ControllaSeDateCompetenzaVariate()

            ' controllo se la riga é relativa ad iva ad esigibilità differita
            If NTSCStr(dvLRow("xx_ivadifferita")) = "S" Then
                ' Only rows flagged for deferred VAT do anything. For any other row the button has
                ' no effect.
                Me.ocleIcpg.IncassoIvaDiff(NTSCInt(dvLRow("pn_conto")), NTSCStr(dvLRow("xx_conto")), NTSCInt(dvLRow("pn_riga")), NTSCDec(dvLRow("pn_importo")), _
                                             NTSCStr(dvLRow("pn_darave")), False, dvLRow, False, Nothing)
                AssegnaColoriGriglia(dvLRow)
                Exit Sub
            End If

        Catch ex As Exception
            Dim ris As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Handles CheckedChanged with ItemClickEventArgs. The placeholder due date is created only
    ''' when xx_errore equals this exact text, so changing that message elsewhere stops the match.
    ''' The footer is refreshed in every case.
    ''' </summary>
    Public Overridable Sub tlbScaden_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbScaden.CheckedChanged
        Dim ctr As Control = Nothing
        Dim dvLRow As DataRow = Nothing

        Try
            ' se il cleTxicpg non é inizializzato esce subito
            If Me.ocleIcpg Is Nothing Then Exit Sub

            ctr = Me.NTSLastControlFocussed()
            If Not ctr.Equals(Me.grPngr) Then Exit Sub
            If grvPngr.FocusedRowHandle < 0 Then Exit Sub

            ' in dvLRow recupero l'intera riga attiva, ossia la riga della griglia attiva (quella a fuoco)
            dvLRow = grvPngr.NTSGetCurrentDataRow()
            If dvLRow Is Nothing Then Exit Sub

            ' controllo se le date di competenza sono variate
            ControllaSeDateCompetenzaVariate()

            ' controllo se non é rilevata la scadenza in prima nota
            If dvLRow("xx_errore").ToString = "errore - scadenza non rilevata" Then
                ocleIcpg.CreaScadenzaFittizia(dvLRow)
            End If

            ' eventhandler della griglia forzato per la rivisualizzazione del footer
            grvPngr_NTSFocusedRowChanged(Nothing, Nothing)

        Catch ex As Exception
            Dim ris As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' SendKeys goes to the window that has focus, normally this form once the toolbar is clicked.
    ''' </summary>
    Public Overridable Sub tlbGuida_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGuida.ItemClick
        ' invio una F1 per aprire la guida
        SendKeys.Send("{F1}")
    End Sub

    ''' <summary>
    ''' Both flags are cleared so the caller sees False after the form closes. If the field
    ''' oCallParams is Nothing, the exception goes to GestError and Close is never reached.
    ''' </summary>
    Public Overridable Sub tlbEsci_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsci.ItemClick
        Try
            ' questa non la gestisco qui
            Me.oCallParams.bPar1 = False
            Me.oCallParams.bPar2 = False
            ' chiudo la chiamata
            Me.Close()

        Catch ex As Exception
            Dim ris As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
