' Handles the remote-entity events and the account-grid events for a form that works on the
' dataset dsIcpg through the business object ocleIcpg. Pipe-separated event codes that reach
' GestisciEventiEntity are matched on their first ten characters and passed to
' GestisciEventiEntityModali. That method opens a modal selection form, fills it from the event
' message or from the current grid row, and writes the user's choice back into e.RetValue as a
' pipe-joined string. On grvPngr, a cell edit recolours the current row through
' AssegnaColoriGriglia. A focus change enables or disables toolbar buttons based on the row's flag
' columns. A pending row update offers to copy changed competence dates onto the matching analytic
' rows, and then accepts every change in the dataset.
#Region " FRMTXICPG "

Partial Public Class FRMTXICPG
    Inherits SytaVan.FRM__CHIL

    ' Declare variables

#Region " Gestione eventi entities "

    ''' <summary>
    ''' Events meant for another object are dropped before anything else runs. The base handler
    ''' always runs before the codes are parsed, so base processing is never skipped here.
    ''' </summary>
    Public Overrides Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)

        ' Devo accettare solo i messaggi diretti allo specifico oggetto
        If Not IsMyThrowRemoteEvent() Then Exit Sub

        ' Elemento aggiunto/modificato su FORM figlio 
        MyBase.GestisciEventiEntity(sender, e)

        Try

            ' Substring(0, 10) needs at least ten characters, so a shorter event string is
            ' rejected up front. A later segment shorter than ten characters still makes Substring
            ' throw, and that exception is handled by the Catch below.
            If e.TipoEvento.Length < 10 Then Exit Sub

            Dim vEventi As String()
            Dim i As Integer = 0
            Dim Msg As String

            Dim Separatore As Char() = {"|"c}
            ' For example, TipoEvento "VISSERITF:a|XYZ1234567" gives two segments. Only the first
            ' matches a known code; the second falls through the Select without any action.
            vEventi = e.TipoEvento.Split(Separatore)

            For i = 0 To vEventi.Length - 1
                Msg = vEventi(i).Substring(0, 10)
                Select Case Msg
                    Case "VISSERITF:"
                        ' The whole event is passed on, not just the matched segment, so the
                        ' called method splits TipoEvento again on its own.
                        GestisciEventiEntityModali(sender, e)
                    Case "VISRITPAG:"
                        GestisciEventiEntityModali(sender, e)
                    Case "VISSELIVA:"
                        GestisciEventiEntityModali(sender, e)
                End Select
            Next

        Catch ex As Exception
            Dim strerr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Both form variables are declared outside the Try so the Finally block can dispose of
    ''' whichever forms were created. frmScelta serves both the withholding-tax and the deferred-VAT
    ''' searches, with strTipork "R" or "I" telling them apart.
    ''' </summary>
    Public Overridable Sub GestisciEventiEntityModali(ByVal sender As Object, ByRef e As NTSEventArgs)
        ' Impostazione ed apertura della scheda di ricerca partite
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim frmScelta As FRMTXHPRF = Nothing
        Dim frmScelta2 As FRMTXPEFT = Nothing
        Dim vRetMsg() As String = Nothing

        Try

            If e.TipoEvento.Length < 10 Then Exit Sub

            Dim vEventi As String()
            Dim Separatore As Char() = {"|"c}
            vEventi = e.TipoEvento.Split(Separatore)

            For i = 0 To vEventi.Length - 1
                Dim Msg As String = vEventi(i).Substring(0, 10)
                Select Case Msg
                    Case "VISSERITF:"
                        frmScelta = NTSNewFormModal("FRMTXHPRF")
                        frmScelta.Init(oMenu, Nothing, DittaCorrente, Nothing)
                        frmScelta.Text = oApp.Tr(Me, 128153375189041879, "Gestione ritenute: Elenco fatture aperte")
                        frmScelta.strTipork = "R"
                        frmScelta.ds = dsIcpg
                        ' The message is expected as importo|conto|desconto|notacred. For example,
                        ' "150|1001|desc|False" sets dImporto to 150, the two labels to 1001 and
                        ' desc, and bIsNotaCred to False. A fourth field that cannot convert to
                        ' Boolean throws into the Catch.
                        vRetMsg = e.Message.Split(Separatore)
                        frmScelta.dImporto = CLN__STD.NTSCDec(vRetMsg(0))
                        frmScelta.lbConto.Text = vRetMsg(1)
                        frmScelta.lbDesconto.Text = vRetMsg(2)
                        frmScelta.bIsNotaCred = CType(vRetMsg(3), Boolean)
                        frmScelta.bIsregIva = False
                        frmScelta.ShowDialog()
                        If frmScelta.bOk = True Then
                            ' On confirmation the caller receives datreg|numreg|rigareg|progr. If
                            ' the user cancels, RetValue is an empty string, which the caller can
                            ' use to detect the cancellation.
                            e.RetValue = frmScelta.strDatreg & "|" & frmScelta.lNumreg.ToString & "|" & frmScelta.lRigareg.ToString & "|" & frmScelta.lProgr.ToString
                        Else
                            e.RetValue = ""
                        End If

                    Case "VISRITPAG:"
                        ' This message uses a different field order: index 0 is the row number, 1
                        ' the account description, 2 the registration date and 3 the registration
                        ' number. It therefore needs at least four pipe-separated fields.
                        vRetMsg = e.Message.Split(Separatore)

                        frmScelta2 = NTSNewFormModal("FRMTXPEFT")
                        frmScelta2.Init(oMenu, Nothing, DittaCorrente, Nothing)
                        ' The payment form gets the caller's business object and dataset directly
                        ' rather than building its own.
                        frmScelta2.oclePrin = ocleIcpg
                        frmScelta2.bIsFattura = False
                        frmScelta2.strDatreg = vRetMsg(2)
                        frmScelta2.lNumeroReg = CInt(vRetMsg(3))
                        frmScelta2.nPnRiga = CLN__STD.NTSCInt(vRetMsg(0))
                        frmScelta2.strDesconto = vRetMsg(1)

                        frmScelta2.ds = dsIcpg
                        frmScelta2.ShowDialog()

                        ' No confirmation flag is checked here. The three totals are returned
                        ' whatever the user did in the form, as ritenute|altri
                        ' previdenziali|ritenute per.
                        e.RetValue = frmScelta2.dTotRitenut.ToString & "|" & frmScelta2.dTotAltriprev.ToString & "|" & frmScelta2.dTotPrritenutper.ToString

                    Case "VISSELIVA:"

                        frmScelta = NTSNewFormModal("FRMTXHPRF")
                        frmScelta.Init(oMenu, Nothing, DittaCorrente, Nothing)
                        frmScelta.Text = oApp.Tr(Me, 128098984643086775, "IVA ad esegibilità differita: Elenco fatture aperte")
                        frmScelta.strTipork = "I"
                        frmScelta.ds = dsIcpg
                        ' This case ignores e.Message and reads the amount, account and
                        ' description from the grid's current row. The result therefore depends on
                        ' which row has focus when the event arrives.
                        frmScelta.dImporto = CLN__STD.NTSCDec(grvPngr.NTSGetCurrentDataRow.Item("pn_importo"))
                        frmScelta.lbConto.Text = grvPngr.NTSGetCurrentDataRow.Item("pn_conto").ToString
                        frmScelta.lbDesconto.Text = grvPngr.NTSGetCurrentDataRow.Item("xx_conto").ToString
                        frmScelta.ShowDialog()

                        If frmScelta.bOk = True Then
                            ' This case returns only three fields, without the progressive number
                            ' that the withholding-tax case adds.
                            e.RetValue = frmScelta.strDatreg & "|" & frmScelta.lNumreg.ToString & "|" & frmScelta.lRigareg.ToString
                        Else
                            e.RetValue = ""
                        End If
                End Select
            Next

        Catch ex As Exception
            Dim strerr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Disposal happens on success and on error alike. The variables are then cleared so no
            ' reference to a closed form remains.
            If Not frmScelta Is Nothing Then
                frmScelta.Dispose()
            End If
            If Not frmScelta2 Is Nothing Then
                frmScelta2.Dispose()
            End If

            frmScelta = Nothing
            frmScelta2 = Nothing
        End Try

    End Sub

#End Region

#Region " Evento: Custom Draw sulla griglia del piano dei conti "

    ' Evento CustomDrawCell di una gridview
    Public Overridable Sub grvPngr_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles grvPngr.CustomDrawCell
        Try


        Catch ex As Exception
            Dim strerr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

#Region " Evento: NTSCellValueChanged sulla griglia del piano dei conti "

    ' Evento NTSCellValueChanged di una gridview
    Public Overridable Sub grvPngr_NTSCellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvPngr.NTSCellValueChanged

        Try
            Dim drVnd As DataRow = Nothing


            ' The colour is recomputed for the focused row, not for the row or column named in e.
            drVnd = grvPngr.NTSGetCurrentDataRow
            If drVnd Is Nothing Then Exit Sub

            Call AssegnaColoriGriglia(drVnd)

        Catch ex As Exception
            Dim strerr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Colours are stored as ARGB integers in helper columns named backcolor_&lt;field&gt;, which
    ''' the grid can read per cell. The method returns True when it completes, or when the row is
    ''' Nothing. After an exception it falls out of the Catch and returns the Function's default,
    ''' False.
    ''' </summary>
    Public Overridable Function AssegnaColoriGriglia(ByRef dtrT As DataRow) As Boolean
        'Assegnazione dei colori alle celle della riga in griglia

        Dim eState As DataRowState
        Dim dtTest As DataTable
        Dim nConto As Integer

        Try
            If dtrT Is Nothing Then Return True

            eState = dtrT.RowState
            ' Only the first helper column is tested, because all five are always added together.
            If Not dtrT.Table.Columns.Contains("backcolor_pn_datini") Then
                dtrT.Table.Columns.Add("backcolor_pn_datini", GetType(Integer))
                dtrT.Table.Columns.Add("backcolor_pn_datfin", GetType(Integer))
                dtrT.Table.Columns.Add("backcolor_pn_ieddatregr", GetType(Integer))
                dtrT.Table.Columns.Add("backcolor_pn_iednumregr", GetType(Integer))
                dtrT.Table.Columns.Add("backcolor_pn_iedrigaregr", GetType(Integer))
            End If

            ' All five colours are reset before the checks, so a colour set by an earlier
            ' evaluation does not survive once its condition no longer holds.
            dtrT.Item("backcolor_pn_datini") = -1
            dtrT.Item("backcolor_pn_datfin") = -1
            dtrT.Item("backcolor_pn_ieddatregr") = -1
            dtrT.Item("backcolor_pn_iednumregr") = -1
            dtrT.Item("backcolor_pn_iedrigaregr") = -1

            'se il conto prevede la competenza economica coloro le date di competenza
            If CLN__STD.NTSCInt(dtrT.Item("pn_conto")) <> 0 Then
                dtTest = New DataTable
                nConto = CLN__STD.NTSCInt(dtrT.Item("pn_conto"))
                ' The account code is looked up in ANAGRA, and the matching record is loaded into
                ' dtTest.
                If oMenu.ValCodiceDb(nConto.ToString, DittaCorrente, "ANAGRA", "N", "", dtTest, "", "", "") Then
                    If dtTest IsNot Nothing AndAlso dtTest.Rows.Count > 0 Then
                        ' Any an_accperi value other than N or V marks the account as subject to
                        ' accrual competence. Its start and end dates then turn green when
                        ' ControllaDateCompEconomica accepts them, and orange otherwise.
                        If CLN__STD.NTSCStr(dtTest.Rows(0).Item("an_accperi")) <> "N" And CLN__STD.NTSCStr(dtTest.Rows(0).Item("an_accperi")) <> "V" Then
                            If ocleIcpg.ControllaDateCompEconomica(dtrT) Then
                                dtrT.Item("backcolor_pn_datini") = Color.Green.ToArgb
                                dtrT.Item("backcolor_pn_datfin") = Color.Green.ToArgb
                            Else
                                dtrT.Item("backcolor_pn_datini") = Color.Orange.ToArgb
                                dtrT.Item("backcolor_pn_datfin") = Color.Orange.ToArgb
                            End If
                        End If
                    End If
                End If
            End If

            If ocleIcpg.nIvaDiff <> -1 Then
                ' A deferred-VAT row with any missing reference colours all three reference cells.
                ' For example, a pn_iednumregr of 0 is enough, even when the date and line are
                ' filled in.
                If CLN__STD.NTSCStr(dtrT.Item("xx_ivadifferita")) = "S" And (CLN__STD.NTSCStr(dtrT.Item("pn_ieddatregr")) = "" Or CLN__STD.NTSCStr(dtrT.Item("pn_iednumregr")) = "0" Or CLN__STD.NTSCStr(dtrT.Item("pn_iedrigaregr")) = "0") Then
                    dtrT.Item("backcolor_pn_ieddatregr") = Color.Tomato.ToArgb
                    dtrT.Item("backcolor_pn_iednumregr") = Color.Tomato.ToArgb
                    dtrT.Item("backcolor_pn_iedrigaregr") = Color.Tomato.ToArgb
                End If
            End If

            ' The state is captured before the helper columns are written. Writing them would mark
            ' an unchanged row as Modified, so AcceptChanges restores Unchanged and colouring
            ' alone never counts as a user edit. Rows that were already Added or Modified keep
            ' their pending changes.
            If eState = DataRowState.Unchanged Then dtrT.AcceptChanges()

            Return True

        Catch ex As Exception

            Dim strerr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Function

#End Region

#Region " Evento: NTSFocusedRowChanged sulla griglia del piano dei conti "

    ''' <summary>
    ''' Each early exit leaves the toolbar buttons exactly as they were for the previous row.
    ''' </summary>
    Public Overridable Sub grvPngr_NTSFocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvPngr.NTSFocusedRowChanged
        'Evento NTSFocusedRowChanged
        Dim ctlFocussato As Control = Nothing
        Dim drVnd As DataRow = Nothing

        Try
            If ocleIcpg Is Nothing Then
                Exit Sub
            End If

            'Se non è la griglia piano dei conti esci
            ctlFocussato = Me.NTSLastControlFocussed
            If Not ctlFocussato.Equals(grPngr) Then
                Exit Sub
            End If

            'Se non ha una riga corrente esci
            If grvPngr.FocusedRowHandle < 0 Then
                Exit Sub
            End If

            drVnd = grvPngr.NTSGetCurrentDataRow()
            If drVnd Is Nothing Then
                Exit Sub
            End If

            ' The scadenze button goes through GctlSetVisEnab only when the row's error is exactly
            ' the missing-maturity message. In every other case it is disabled directly.
            If drVnd.Item("xx_errore").ToString = "errore - scadenza non rilevata" Then
                GctlSetVisEnab(Me.tlbScaden, False)
            Else
                Me.tlbScaden.Enabled = False
            End If

            ' The notula button is routed through GctlSetVisEnab in two cases: a notula row whose
            ' error is empty or the missing-maturity message, or an error-free row flagged as a
            ' withholding.
            If CLN__STD.NTSCStr(drVnd.Item("xx_flagnotula")) = "S" And (drVnd.Item("xx_errore").ToString = "errore - scadenza non rilevata" Or drVnd.Item("xx_errore").ToString = "") Then
                GctlSetVisEnab(Me.tlbSelezNotula, False)
            Else
                If Trim(CLN__STD.NTSCStr(drVnd.Item("xx_errore"))) = "" And CLN__STD.NTSCStr(drVnd.Item("xx_flagritenuta")) = "S" Then
                    GctlSetVisEnab(Me.tlbSelezNotula, False)
                Else
                    Me.tlbSelezNotula.Enabled = False
                End If
            End If


            ' Analytic accounting needs an error-free row with a non-blank xx_flci.
            If Trim(CLN__STD.NTSCStr(drVnd.Item("xx_errore"))) = "" And CLN__STD.NTSCStr(drVnd.Item("xx_flci")).Trim <> "" Then
                GctlSetVisEnab(Me.tlbContabAnalitica, False)
            Else
                Me.tlbContabAnalitica.Enabled = False
            End If

            ' Three error values allow the deferred-VAT selection: empty,
            ' ocleIcpg.strSellIvaDiffMan, or the literal "errore - ". Beyond that, xx_ivadifferita
            ' must also be non-blank.
            If (Trim(CLN__STD.NTSCStr(drVnd.Item("xx_errore"))) = "" Or CLN__STD.NTSCStr(drVnd.Item("xx_errore")) = ocleIcpg.strSellIvaDiffMan Or CLN__STD.NTSCStr(drVnd.Item("xx_errore")) = "errore - ") And CLN__STD.NTSCStr(drVnd.Item("xx_ivadifferita")).Trim <> "" Then
                GctlSetVisEnab(Me.tlbSelezFattIvaEsigDiff, False)
            Else
                Me.tlbSelezFattIvaEsigDiff.Enabled = False
            End If

        Catch ex As Exception
            Dim strerr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

#End Region
#Region " NTSBeforeRowUpdate "

    Public Overridable Sub grvPngr_NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvPngr.NTSBeforeRowUpdate
        ' This runs before the grid commits the edited row, so the Original and Current versions
        ' of the dates still differ.
        ControllaSeDateCompetenzaVariate()
    End Sub

    Public Overridable Sub ControllaSeDateCompetenzaVariate()
        Dim dr, dri As DataRow
        Dim drs(), dris() As DataRow
        Dim orgLastDatfine, newLastDatfine, orgDatini, newDatIni As String
        Dim i As Integer

        Try

            ' bCa is checked first, so when both flags are set only PRIANAFULL is updated.
            If ocleIcpg.bCa Then

                dr = grvPngr.NTSGetCurrentDataRow
                If dr Is Nothing Then Exit Sub
                ' Only error-free rows with an account and a non-blank xx_flci can have analytic
                ' detail to align.
                If Trim(CLN__STD.NTSCStr(dr.Item("xx_errore"))) <> "" Then Exit Sub
                If CLN__STD.NTSCInt(dr.Item("pn_conto")) = 0 Then Exit Sub
                If CLN__STD.NTSCStr(dr.Item("xx_flci")).Trim = "" Then Exit Sub

                drs = dsIcpg.Tables("PRIANAFULL").Select("pa_datreg = " & CLN__STD.CDataSQL(CLN__STD.NTSCDate(dr.Item("pn_datreg"))) & " AND pa_numreg = " & CLN__STD.NTSCInt(dr.Item("pn_numreg")) & " AND pa_riga = " & CLN__STD.NTSCInt(dr.Item("pn_riga")))

                If drs.Length > 0 Then

                    orgLastDatfine = dr("pn_datfin", DataRowVersion.Original).ToString
                    newLastDatfine = dr("pn_datfin").ToString
                    orgDatini = dr("pn_datini", DataRowVersion.Original).ToString
                    newDatIni = dr("pn_datini").ToString
                    ' The dates are compared as strings, so a change to either one triggers the
                    ' prompt. The prompt defaults to No.
                    If orgLastDatfine <> newLastDatfine Or orgDatini <> newDatIni Then
                        If oApp.MsgBoxInfoYesNo_DefNo("Sono state variate le date di inizio e fine competenza, riportarle anche sul dettaglio dell'analica?") = DialogResult.Yes Then

                            For i = 0 To drs.Length - 1
                                ' Both dates are copied to every matching analytic row, even when
                                ' only one of them changed.
                                drs(i).Item("pa_datini") = newDatIni
                                drs(i).Item("pa_datfin") = newLastDatfine
                            Next

                        End If
                    End If

                End If

            ElseIf ocleIcpg.bCa2 Then

                dri = grvPngr.NTSGetCurrentDataRow
                If dri Is Nothing Then Exit Sub
                If Trim(CLN__STD.NTSCStr(dri.Item("xx_errore"))) <> "" Then Exit Sub
                If CLN__STD.NTSCInt(dri.Item("pn_conto")) = 0 Then Exit Sub
                If CLN__STD.NTSCStr(dri.Item("xx_flci")).Trim = "" Then Exit Sub

                ' This follows the same logic against the second analytic table, PRIANA2FULL,
                ' using its pa2_ columns.
                dris = dsIcpg.Tables("PRIANA2FULL").Select("pa2_datreg = " & CLN__STD.CDataSQL(CLN__STD.NTSCDate(dri.Item("pn_datreg"))) & " AND pa2_numreg = " & CLN__STD.NTSCInt(dri.Item("pn_numreg")) & " AND pa2_riga = " & CLN__STD.NTSCInt(dri.Item("pn_riga")))
                If dris.Length <= 0 Then Exit Sub

                orgLastDatfine = dri("pn_datfin", DataRowVersion.Original).ToString
                newLastDatfine = dri("pn_datfin").ToString
                orgDatini = dri("pn_datini", DataRowVersion.Original).ToString
                newDatIni = dri("pn_datini").ToString
                If orgLastDatfine <> newLastDatfine Or orgDatini <> newDatIni Then
                    If oApp.MsgBoxInfoYesNo_DefNo("Sono state variate le date di inizio e fine competenza, riportarle anche sul dettaglio dell'analica?") = DialogResult.Yes Then

                        For i = 0 To dris.Length - 1
                            dris(i).Item("pa2_datini") = newDatIni
                            dris(i).Item("pa2_datfin") = newLastDatfine
                        Next

                    End If
                End If

            End If

        Catch ex As Exception
            Dim strerr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            Try
                ' Acceptance runs whatever the outcome above, so the copied dates, the edited row
                ' and any other pending change in dsIcpg all become Unchanged. This also happens
                ' when the user answers No or neither flag is set. Any exception it raises is
                ' swallowed.
                dsIcpg.AcceptChanges()
            Catch
            End Try
        End Try
    End Sub

#End Region

End Class

#End Region
