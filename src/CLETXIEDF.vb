Imports System.IO
Imports SytaVan.CLN__STD

''' <summary>
''' Entity of the DocFinance bridge: options, exports of the chart of accounts and of the due dates,
''' import of collections and payments into the ledger.
''' </summary>
Public Class CLETXIEDF
    Inherits CLE__BASE

    ''' <summary>
    ''' Path of the DocFinance text file: ScriviFile writes the exports to it, and CheckDittaFile
    ''' and ImportaIncassiPagamenti read the collections and payments from it, so a caller sets it
    ''' before any of these calls.
    ''' </summary>
    Public strFileName As String = ""
    Public strFileNameInso As String = ""
    ''' <summary>
    ''' Company that Opzione, LeggiTabpecg and the queries work on; InitExt and each public export
    ''' or import sets it before LeggiOpzioni, so the options read are always those of the company
    ''' being processed.
    ''' </summary>
    Public strDittaCorrente As String = ""
    ''' <summary>
    ''' Reset at the start of EsportaScadenziario and grown by RecordScadenza with one line per due
    ''' date left out of the file, so after an export it lists only that export's omissions.
    ''' </summary>
    Public strLogIedf As String = ""

    'Dati ditta
    Public bCa As Boolean
    ''' <summary>
    ''' After InitExt, bCa and bCa2 are never both True; bCa2 selects the pa2_ columns and the
    ''' PRIANA2FULL table in RipartizioneCA, DettaglioCA, the checks and the save, and writes
    ''' pa_doppia as "S".
    ''' </summary>
    Public bCa2 As Boolean
    Public bGestRID As Boolean
    ''' <summary>
    ''' Deferred-VAT causale that RitenutaIvaDiff compares with pn_causale; InitExt turns an unset
    ''' option (0) into -1, so a line whose causale reads as 0 cannot match it.
    ''' </summary>
    Public nIvaDiff As Integer = -1
    ''' <summary>
    ''' Error text that RitenutaIvaDiff puts on an unlinked deferred-VAT collection; IncassoIvaDiff
    ''' clears only an error equal to this field, so both depend on the same stored string.
    ''' </summary>
    Public strSellIvaDiffMan As String = ""

    'Opzioni
    Public nContoAutonomi As Integer
    ''' <summary>
    ''' With nContoAutonomi, the tax account that RitenutaPagata credits, chosen by the supplier's
    ''' an_ritenuta ("P" picks this one); 0 means no transfer lines are written.
    ''' </summary>
    Public nContoProvvigioni As Integer
    ''' <summary>
    ''' When set, a due date with payment type RD is exported only if it has an IBAN, a mandate and
    ''' a mandate date, and those three fields then fill the SEPA columns of its record.
    ''' </summary>
    Public bGestRIDSEPA As Boolean
    ''' <summary>
    ''' When set, customer and supplier records carry the due date's sc_descr as notes;
    ''' effects-account records always use strContoEffettiNote instead.
    ''' </summary>
    Public bRiportaDescrScadenSuNote As Boolean
    ''' <summary>
    ''' EsportaScadenziario reads "SiTABPECG" as the effects account from tabpecg, and "SiSCADEN" as
    ''' the generic accounts named as counterparts of open due dates; any other value exports no
    ''' effects-account due dates.
    ''' </summary>
    Public strContoEffetti As String = "No"
    Public strContoEffettiNote As String = ""
    Public nCausaleIvaEsigibilitàDifferita As Integer
    ''' <summary>
    ''' Account that IvaDiffEsigibile credits with the VAT that becomes due; 0 means the invoice's
    ''' VAT stays where it is and no transfer lines are written.
    ''' </summary>
    Public nContoStornoIvaEsigibilitaDifferita As Integer
    ''' <summary>
    ''' Job number that RipartizioneCA puts on an analytic line whose allocation row names none; it
    ''' can itself be 0.
    ''' </summary>
    Public nCommessaAutoCA As Integer
    ''' <summary>
    ''' When set and the transit account of the supplier's kind is non-zero, RitenutaPagata debits
    ''' that transit account instead of the supplier.
    ''' </summary>
    Public bContoTransitoRitenute As Boolean
    Public nContoTransitoRitenuteAutonomi As Integer
    Public nContoTransitoRitenuteProvvigioni As Integer
    Public nContoBancaInso As Integer
    ''' <summary>
    ''' Only RID due dates with a non-zero sc_commeca carry the job number in the last field of
    ''' their record, and only when this is set.
    ''' </summary>
    Public bEsportaNumCommessa As Boolean

    ''' <summary>
    ''' First field of every record written by Record and compared by CheckDittaFile; LeggiOpzioni
    ''' falls back to the host company code when no mapping is stored.
    ''' </summary>
    Public strDittaDocFinance As String = ""

    ' Tracciati DocFinance: testo, un record per riga, campi separati da ";" in quest'ordine,
    ' date gg/mm/aaaa, importi con il punto decimale.
    ' Piano dei conti (PDC): ditta DocFinance;conto;descrizione;tipo (C cliente, F fornitore, S generico);partita IVA
    ' Scadenze (SCA): ditta DocFinance;tipo (C, F, E conto effetti);conto;descrizione conto;data scadenza;importo;
    '   anno partita;serie partita;numero partita;data documento;numero documento;tipo pagamento;provenienza;
    '   note;IBAN;id mandato SEPA;data mandato SEPA;commessa
    Public Const SEP As String = ";"

    ''' <summary>
    ''' Order matters: company flags, then options, then nIvaDiff derived from the option just read.
    ''' When tabditt has no row, the three flags keep their earlier values.
    ''' </summary>
    Public Overridable Sub InitExt(ByVal strDitta As String)
        Dim dt As DataTable
        Try
            strDittaCorrente = strDitta
            dt = HostDb.Query("SELECT dt_gestca, dt_gestcadc, dt_gestrid FROM tabditt WHERE codditt=@p0", strDitta)
            If dt.Rows.Count > 0 Then
                ' bCa2 is read first because the bCa expression below depends on it.
                bCa2 = NTSCStr(dt.Rows(0)!dt_gestcadc) = "S"
                ' Double-entry wins when the company has both
                bCa = NTSCStr(dt.Rows(0)!dt_gestca) = "S" AndAlso Not bCa2
                bGestRID = NTSCStr(dt.Rows(0)!dt_gestrid) = "S"
            End If
            ' LeggiOpzioni reads under strDittaCorrente, so it has to run after the assignment
            ' above.
            LeggiOpzioni()
            ' Example: an option value of 0 gives nIvaDiff = -1, while a value of 15 gives 15.
            nIvaDiff = If(nCausaleIvaEsigibilitàDifferita = 0, -1, nCausaleIvaEsigibilitàDifferita)
            ' Stored once so that RitenutaIvaDiff, which sets the error, and IncassoIvaDiff, which
            ' recognises it, compare exactly the same text.
            strSellIvaDiffMan = oApp.Tr(Me, 128230022698279401, "errore - selezionare manualmente la fattura IVA ad esigibilità differita")
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads one key of the current company under section BSTXIEDF/OPZIONI, with strDefault passed
    ''' as its default; the values come back as strings and callers convert them.
    ''' </summary>
    Private Function Opzione(ByVal strKey As String, ByVal strDefault As String) As String
        Return GetSettingBus("BSTXIEDF", "OPZIONI", strDittaCorrente, strKey, strDefault, " ", strDefault)
    End Function

    ''' <summary>The options that FRMTXOPZI saves, under the same keys.</summary>
    Public Overridable Sub LeggiOpzioni()
        ' Flags are stored as integers, and any non-zero value counts as True; numeric options
        ' left unset read as 0, which the rest of the class treats as "no account" or "none".
        Try
            nContoAutonomi = NTSCInt(Opzione("ContoAutonomi", "0"))
            nContoProvvigioni = NTSCInt(Opzione("ContoProvvigioni", "0"))
            bGestRIDSEPA = NTSCInt(Opzione("GestRIDSEPA", "0")) <> 0
            bRiportaDescrScadenSuNote = NTSCInt(Opzione("RiportaDescrScadenSuNote", "0")) <> 0
            ' Kept as text rather than converted, because EsportaScadenziario selects on its
            ' literal values.
            strContoEffetti = Opzione("ExportAncheContoEffetti", "No")
            strContoEffettiNote = Opzione("ExportAncheContoEffettiNote", "")
            nContoStornoIvaEsigibilitaDifferita = NTSCInt(Opzione("ContoStornoEsigibilitaDifferita", "0"))
            nCausaleIvaEsigibilitàDifferita = NTSCInt(Opzione("CausaleIvaEsigibilitàDifferita", "0"))
            nCommessaAutoCA = NTSCInt(Opzione("CommessaAutoCA", "0"))
            nContoTransitoRitenuteAutonomi = NTSCInt(Opzione("ContoTransitoRitenuteAutonomi", "0"))
            nContoTransitoRitenuteProvvigioni = NTSCInt(Opzione("ContoTransitoRitenuteProvvigioni", "0"))
            bContoTransitoRitenute = NTSCInt(Opzione("ContoTransitoRitenute", "0")) <> 0
            nContoBancaInso = NTSCInt(Opzione("ContoBancaInso", "0"))
            bEsportaNumCommessa = NTSCInt(Opzione("EsportaNumCommessa", "0")) <> 0
            ' The DocFinance company code is stored under the "." section with the host company
            ' code as its key, unlike the per-company keys read through Opzione.
            strDittaDocFinance = GetSettingBus("BSTXIEDF", "OPZIONI", ".", strDittaCorrente, "", " ", "").Trim
            ' Example: with no mapping stored for company "1", records start with "1;" and
            ' CheckDittaFile expects "1" in the first field.
            If strDittaDocFinance = "" Then strDittaDocFinance = strDittaCorrente
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first column of the current company's tabpecg row, or 0 when there is none;
    ''' strCampo becomes part of the SQL text, and the callers pass only the fixed column names
    ''' tb_contoeff and tb_causins.
    ''' </summary>
    Private Function LeggiTabpecg(ByVal strCampo As String) As Integer
        Dim dt As DataTable = HostDb.Query("SELECT " & strCampo & " FROM tabpecg WHERE codditt=@p0", strDittaCorrente)
        If dt.Rows.Count = 0 Then Return 0
        Return NTSCInt(dt.Rows(0)(0))
    End Function

    ''' <summary>The effects account of the general-ledger customisation, 0 when none.</summary>
    Public Overridable Sub LeggiContoEffetti(ByRef nConto As Integer)
        nConto = LeggiTabpecg("tb_contoeff")
    End Sub

    ''' <summary>The unpaid-items causale of the general-ledger customisation, 0 when none.</summary>
    Public Overridable Sub LeggiCausaleInsoluti(ByRef nCausale As Integer)
        nCausale = LeggiTabpecg("tb_causins")
    End Sub

    ''' <summary>
    ''' Decimals are written with two places and a dot whatever the locale, for example 1234.5 as
    ''' "1234.50", and dates as day/month/four-digit year. Every other value goes through NTSCStr,
    ''' with ";" turned into "," and CR or LF into spaces, so one value can never split a record or
    ''' a line.
    ''' </summary>
    Private Shared Function Campo(ByVal o As Object) As String
        If TypeOf o Is Decimal Then Return CDec(o).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
        If TypeOf o Is Date Then Return CDate(o).ToString("dd/MM/yyyy")
        Return NTSCStr(o).Replace(SEP, ",").Replace(vbCr, " ").Replace(vbLf, " ").Trim
    End Function

    ''' <summary>
    ''' Puts the DocFinance company code before the given fields. Example: with code "X",
    ''' Record(101, "desc", "C") gives "X;101;desc;C".
    ''' </summary>
    Private Function Record(ByVal ParamArray vCampi() As Object) As String
        Return strDittaDocFinance & SEP & String.Join(SEP, Array.ConvertAll(vCampi, AddressOf Campo))
    End Function

    ''' <summary>
    ''' Raises a remote event whose argument is the count as text; ScriviFile sends the total first
    ''' and then each position.
    ''' </summary>
    Private Sub Progress(ByVal strTipo As String, ByVal n As Integer)
        ThrowRemoteEvent(New NTSEventArgs(strTipo, n.ToString))
    End Sub

    ''' <summary>Hands dt on in ds and writes a record of each row to strFileName (none where fnRecord
    ''' gives Nothing), with the PROGRESS_START and PROGRESS_STEP events.</summary>
    Private Sub ScriviFile(ByRef ds As DataSet, ByVal dt As DataTable, ByVal fnRecord As Func(Of DataRow, String))
        ' The caller's ds is replaced by a new DataSet holding exactly the exported table, so
        ' after the call it shows the rows just processed, including any that were skipped.
        ds = New DataSet
        ds.Tables.Add(dt)
        Progress("PROGRESS_START", dt.Rows.Count)
        ' False overwrites any existing file, so each export writes a complete new file.
        Using sw As New StreamWriter(strFileName, False)
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim strRecord As String = fnRecord(dt.Rows(i))
                If strRecord IsNot Nothing Then sw.WriteLine(strRecord)
                ' The step counts rows and not written records, so the last step always equals the
                ' PROGRESS_START total even when RecordScadenza skips rows.
                Progress("PROGRESS_STEP", i + 1)
            Next
        End Using
    End Sub

    ''' <summary>The company's accounts, all or those new or changed since dData, to strFileName.</summary>
    Public Overridable Function EsportaPDC(ByRef ds As DataSet, ByVal strDitta As String, ByVal bAll As Boolean, ByVal bNonAgg As Boolean, ByVal dData As Date) As Boolean
        Dim dt As DataTable
        Try
            strDittaCorrente = strDitta
            LeggiOpzioni()
            ' @p1 = bAll makes the date test irrelevant when True; otherwise only accounts with
            ' an_ultagg on or after the date part of dData are exported, ordered by account.
            dt = HostDb.Query("SELECT an_conto, an_descr1, an_tipo, an_pariva FROM anagra WHERE codditt=@p0 AND (@p1 OR an_ultagg >= @p2) ORDER BY an_conto", strDitta, bAll, dData.Date)
            dt.TableName = "ANAGRA"
            ScriviFile(ds, dt, Function(dr) Record(dr!an_conto, dr!an_descr1, dr!an_tipo, dr!an_pariva))
            ' Today's date is saved as the last chart-of-accounts export only after the file is
            ' written; an exception goes to the Catch first, so a failed export stores no date.
            If Not bNonAgg Then SaveSettingBus("BSTXIEDF", "RECENT", ".", "DataPDC", NTSCStr(Date.Today), " ", "NS.", "...", "...")
            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    ''' <summary>The record of a due date; Nothing, with the reason in strLogIedf, when it can't be written whole.</summary>
    Private Function RecordScadenza(ByVal dr As DataRow) As String
        Dim strNote As String
        With dr
            ' RD marks a RID payment type; together with the option it decides whether the SEPA
            ' checks and fields apply and whether the job number can be exported.
            Dim bRid As Boolean = NTSCStr(!sc_tippaga) = "RD"
            Dim bSepa As Boolean = bRid AndAlso bGestRIDSEPA
            ' Example: an RD due date with an IBAN but an empty mandate, with the SEPA option on,
            ' is logged with its date, account and partita and returns Nothing, which ScriviFile
            ' skips.
            If bSepa AndAlso (NTSCStr(!sc_iban).Trim = "" OrElse NTSCStr(!sc_mandato).Trim = "" OrElse IsDBNull(!sc_datmand)) Then
                strLogIedf &= oApp.Tr(Me, 128230022698279402, "Scadenza del |" & Campo(!sc_datsca) & "| conto |" & NTSCStr(!sc_conto) & "| partita |" &
                                      NTSCStr(!sc_annpar) & "/" & NTSCStr(!sc_alfpar) & "/" & NTSCStr(!sc_numpar) & "| non esportata: RID senza IBAN o mandato SEPA.") & vbCrLf
                Return Nothing
            End If
            ' "E" is never an account type read from anagra here; EsportaScadenziario sets it on
            ' the effects-account rows, so this branch covers exactly those rows.
            If NTSCStr(!an_tipo) = "E" Then
                strNote = strContoEffettiNote
            Else
                strNote = If(bRiportaDescrScadenSuNote, NTSCStr(!sc_descr), "")
            End If
            ' Field order follows the scadenze layout above: the SEPA fields are empty unless
            ' bSepa, and the job number is empty unless the row is a RID, the option is set and
            ' the job is non-zero.
            Return Record(!an_tipo, !sc_conto, !an_descr1, !sc_datsca, !sc_importo, !sc_annpar, !sc_alfpar, !sc_numpar,
                          !sc_datdoc, !sc_numdoc, !sc_tippaga, !sc_prov, strNote,
                          If(bSepa, !sc_iban, ""), If(bSepa, !sc_mandato, ""), If(bSepa, !sc_datmand, ""),
                          If(bRid AndAlso bEsportaNumCommessa AndAlso NTSCInt(!sc_commeca) <> 0, !sc_commeca, ""))
        End With
    End Function

    ''' <summary>The company's open due dates to strFileName, shaped by the options of tab 2; a due date
    ''' that can't be written whole is left out and named in strLogIedf.</summary>
    Public Overridable Function EsportaScadenziario(ByRef ds As DataSet, ByVal strDitta As String, ByVal bBO As Boolean, ByVal bOR As Boolean) As Boolean
        ' The shared SELECT ends in "AND " so that each query below appends its own condition;
        ' every one keeps only unsettled due dates (sc_saldato = 'N') of the company, joined to
        ' their account.
        Const strSel As String = "SELECT s.*, a.an_descr1, a.an_tipo FROM scaden s JOIN anagra a ON a.codditt = s.codditt AND a.an_conto = s.sc_conto " &
                                 "WHERE s.codditt = @p0 AND s.sc_saldato = 'N' AND "
        Dim dt, dtEff As DataTable
        Try
            strDittaCorrente = strDitta
            strLogIedf = ""
            LeggiOpzioni()
            ' Customer and supplier due dates of any provenance except BO and OR, which are added
            ' only when bBO or bOR is True.
            dt = HostDb.Query(strSel & "a.an_tipo IN ('C','F') AND (s.sc_prov NOT IN ('BO','OR') OR (s.sc_prov = 'BO' AND @p1) OR (s.sc_prov = 'OR' AND @p2)) " &
                              "ORDER BY s.sc_datsca, s.sc_id", strDitta, bBO, bOR)
            dt.TableName = "SCADEN"
            ' Scadenze aperte del conto effetti: da personalizzazioni CG o dalle contropartite delle scadenze
            Select Case strContoEffetti
                Case "SiTABPECG"
                    Dim nConto As Integer = 0
                    LeggiContoEffetti(nConto)
                    ' Open due dates posted directly on the effects account from tabpecg.
                    dtEff = HostDb.Query(strSel & "s.sc_conto = @p1 ORDER BY s.sc_datsca, s.sc_id", strDitta, nConto)
                Case "SiSCADEN"
                    ' Open due dates of generic accounts that appear as the counterpart of some
                    ' open due date of the company.
                    dtEff = HostDb.Query(strSel & "a.an_tipo = 'S' AND s.sc_conto IN (SELECT sc_controp FROM scaden WHERE codditt = @p0 AND sc_saldato = 'N') " &
                                         "ORDER BY s.sc_datsca, s.sc_id", strDitta)
                Case Else
                    ' With no effects export, an empty copy of dt's columns lets the marking loop
                    ' and the merge below run unchanged and add nothing.
                    dtEff = dt.Clone
            End Select
            For Each dr As DataRow In dtEff.Rows
                ' Every effects-account row becomes type "E", which is the type field of its
                ' record and the key RecordScadenza uses to choose its notes.
                dr("an_tipo") = "E"
            Next
            ' The effects rows join the customer and supplier rows, so one file and one DataSet
            ' carry both kinds.
            dt.Merge(dtEff)
            ScriviFile(ds, dt, AddressOf RecordScadenza)
            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    ' Incassi/pagamenti (RITCOGE): ditta DocFinance;tipo (I incasso, P pagamento);data registrazione;
    '   conto cliente/fornitore;conto banca;importo;causale;anno partita;serie partita;numero partita;
    '   data documento;numero documento;data valuta;descrizione;codice valuta;cambio;importo in valuta
    Public Const ERR_SCADENZA As String = "errore - scadenza non rilevata"
    ''' <summary>
    ''' Filled by SalvaDatiImportati only after a commit, with one {company, date, number} entry per
    ''' saved registration; AggiornaOperatDopoStampa marks exactly these as printed.
    ''' </summary>
    Private lstSalvate As New List(Of Object())

    ''' <summary>False when any record of strFileName carries another company's DocFinance code.</summary>
    Public Overridable Function CheckDittaFile() As Boolean
        ' Refreshes strDittaDocFinance for strDittaCorrente, which therefore has to be set before
        ' this call.
        LeggiOpzioni()
        For Each strRiga As String In File.ReadAllLines(strFileName)
            ' Blank lines are ignored and the first field, up to the first ";", is compared after
            ' trimming; a file with no records returns True.
            If strRiga.Trim <> "" AndAlso strRiga.Split(SEP(0))(0).Trim <> strDittaDocFinance Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' The file writes amounts with a dot, so dots are replaced by commas before NTSCDec. Example:
    ''' "12.50" becomes "12,50".
    ''' </summary>
    Private Shared Function ImportoFile(ByVal str As String) As Decimal
        Return NTSCDec(str.Replace(".", ","))
    End Function

    ''' <summary>
    ''' Builds a table from "name:type" items: no suffix gives String, "d" Date, "n" Decimal and any
    ''' other suffix Integer. Column order matters, because rows are later added positionally, as in
    ''' PAGCOMP's Rows.Add(datreg, numreg, riga, progr).
    ''' </summary>
    Private Shared Function Tabella(ByVal ds As DataSet, ByVal strNome As String, ByVal strColonne As String) As DataTable
        Dim dt As DataTable = ds.Tables.Add(strNome)
        For Each strCol As String In strColonne.Split(","c)
            Dim v() As String = strCol.Trim.Split(":"c)
            dt.Columns.Add(v(0), If(v.Length = 1, GetType(String), If(v(1) = "d", GetType(Date), If(v(1) = "n", GetType(Decimal), GetType(Integer)))))
        Next
        Return dt
    End Function

    ''' <summary>Reads strFileName into ds: each record one registration of two lines (customer or
    ''' supplier, bank), with the open due date that it settles.</summary>
    Public Overridable Function ImportaIncassiPagamenti(ByVal strDitta As String, ByRef ds As DataSet, ByVal bStampa As Boolean) As Boolean
        Dim dtPn, dtSaldi, dt As DataTable
        ' Last registration number for each year, seeded once per year from prinot's maximum and
        ' incremented for each record. Example: with 57 as the largest number of the year, the
        ' file's records of that year get 58, 59 and so on, with no repeats within one import.
        Dim dicNumreg As New Dictionary(Of Integer, Integer)
        ' Due-date ids already taken by earlier records of this file, so two records for the same
        ' partita settle different due dates.
        Dim lstScad As New List(Of Integer)
        Try
            strDittaCorrente = strDitta
            LeggiOpzioni()
            ' A new DataSet on every call, so a second import replaces the previous preview
            ' completely.
            ds = New DataSet
            ' The xx_ columns hold preview state (descriptions, flags, errors, the linked due
            ' date) that the checks and SalvaDatiImportati read; the INSERT into prinot writes
            ' none of them.
            dtPn = Tabella(ds, "PRINOT", "codditt, pn_datreg:d, pn_numreg:i, pn_riga:i, pn_causale:i, pn_descauc, pn_conto:i, xx_conto, pn_controp:i, xx_controp, " &
                           "pn_dare:n, pn_avere:n, pn_dareval:n, pn_avereval:n, pn_codvalu:i, pn_cambio:n, pn_importo:n, pn_darave, pn_descr, pn_datdoc:d, " &
                           "pn_numdoc:i, pn_alfdoc, pn_annpar:i, pn_alfpar, pn_numpar:i, pn_dtvaluta:d, pn_datini:d, pn_datfin:d, pn_dtcomiva:d, pn_escomp:i, " &
                           "pn_numpro:i, pn_opnome, pn_ultagg:d, xx_accperi, xx_errore, xx_flci, xx_flagritenuta, xx_flagnotula, xx_spezzascad, " &
                           "xx_creascadenza, xx_ivadifferita, pn_ieddatregr:d, pn_iednumregr:i, pn_iedrigaregr:i, xx_codcacad:i, xx_codcacaa:i, xx_scadid:i")
            Tabella(ds, "PAGCOMP", "rtp_datreg:d, rtp_numreg:i, rtp_riga:i, rtp_progr:i")
            Tabella(ds, "RITENUT", "rt_datreg:d, rt_numreg:i, rt_riga:i, rt_progr:i, rt_importo:n, rt_altriprev:n, rt_prritper:n")
            ' The FULL tables receive RipartizioneCA's analytic lines, and the save reads the one
            ' that matches bCa2.
            For Each strTab As String In {"PRIANA", "PRIANAFULL"}
                Tabella(ds, strTab, "pa_datreg:d, pa_numreg:i, pa_riga:i, pa_codcena:i, pa_importo:n, pa_datini:d, pa_datfin:d, pa_commeca:i")
            Next
            For Each strTab As String In {"PRIANA2", "PRIANA2FULL"}
                Tabella(ds, strTab, "pa2_datreg:d, pa2_numreg:i, pa2_riga:i, pa2_codcena:i, pa2_importo:n, pa2_datini:d, pa2_datfin:d, pa2_commeca:i")
            Next
            ' One row per ledger line; after commit-time filtering, each row is added to the
            ' year's balance through Saldo.
            dtSaldi = Tabella(ds, "SALDI", "rx_datreg:d, rx_numreg:i, rx_conto:i, rx_anno:i, rx_dare:n, rx_avere:n")
            For Each strRiga As String In File.ReadAllLines(strFileName)
                ' A blank line is skipped before the numbering below, so it consumes no
                ' registration number.
                If strRiga.Trim = "" Then Continue For
                ' Sixteen extra separators make sure that indexes up to 16 exist even for short
                ' records. Example: a record of 6 fields gets 22, and the missing fields read as
                ' empty strings. The first field is not checked here; CheckDittaFile does that.
                Dim v() As String = (strRiga & New String(SEP(0), 16)).Split(SEP(0))
                ' The registration date's year drives the numbering, pn_escomp and the year of the
                ' balance rows.
                Dim dDatreg As Date = NTSCDate(v(2))
                Dim nAnno As Integer = dDatreg.Year
                If Not dicNumreg.ContainsKey(nAnno) Then
                    dicNumreg(nAnno) = NTSCInt(HostDb.Query("SELECT COALESCE(MAX(pn_numreg), 0) FROM prinot WHERE codditt=@p0 AND EXTRACT(YEAR FROM pn_datreg)=@p1", strDitta, nAnno).Rows(0)(0))
                End If
                dicNumreg(nAnno) += 1
                ' Only "I" is a collection; any other type, including an empty one, is handled as
                ' a payment.
                Dim bIncasso As Boolean = v(1).Trim.ToUpper = "I"
                Dim dImporto As Decimal = ImportoFile(v(5)), dImportoVal As Decimal = ImportoFile(v(16))
                Dim nConti() As Integer = {NTSCInt(v(3)), NTSCInt(v(4))}
                Dim strErrore As String = ""
                dt = HostDb.Query("SELECT tb_descauc FROM tabcauc WHERE codditt=@p0 AND tb_codcauc=@p1", strDitta, NTSCInt(v(6)))
                Dim strDescauc As String = If(dt.Rows.Count > 0, NTSCStr(dt.Rows(0)(0)), "")
                If dt.Rows.Count = 0 Then strErrore = "errore - causale inesistente"
                For nRiga As Integer = 1 To 2
                    Dim dr As DataRow = dtPn.NewRow
                    Dim nConto As Integer = nConti(nRiga - 1), nControp As Integer = nConti(2 - nRiga)
                    ' Riga 1 cliente/fornitore, riga 2 banca: l'incasso va in avere al cliente, il pagamento in dare al fornitore
                    Dim bDare As Boolean = (nRiga = 1) <> bIncasso
                    dr!codditt = strDitta : dr!pn_datreg = dDatreg : dr!pn_numreg = dicNumreg(nAnno) : dr!pn_riga = nRiga
                    dr!pn_causale = NTSCInt(v(6)) : dr!pn_descauc = strDescauc : dr!pn_conto = nConto : dr!pn_controp = nControp
                    dr!pn_importo = dImporto : dr!pn_darave = If(bDare, "D", "A")
                    ' Both lines carry the same amount on opposite sides, so each registration
                    ' balances.
                    dr!pn_dare = If(bDare, dImporto, 0D) : dr!pn_avere = If(bDare, 0D, dImporto)
                    dr!pn_codvalu = NTSCInt(v(14)) : dr!pn_cambio = ImportoFile(v(15))
                    dr!pn_dareval = If(bDare, dImportoVal, 0D) : dr!pn_avereval = If(bDare, 0D, dImportoVal)
                    dr!pn_descr = v(13).Trim : dr!pn_numdoc = NTSCInt(v(11)) : dr!pn_alfdoc = "" : dr!pn_numpro = 0
                    If v(10).Trim <> "" Then dr!pn_datdoc = NTSCDate(v(10))
                    If v(12).Trim <> "" Then dr!pn_dtvaluta = NTSCDate(v(12))
                    ' Only the customer or supplier line carries the partita; the bank line gets 0
                    ' and an empty series.
                    dr!pn_annpar = If(nRiga = 1, NTSCInt(v(7)), 0) : dr!pn_alfpar = If(nRiga = 1, v(8).Trim, "") : dr!pn_numpar = If(nRiga = 1, NTSCInt(v(9)), 0)
                    dr!pn_escomp = nAnno : dr!pn_opnome = oApp.User.Nome : dr!pn_ultagg = Now
                    dr!xx_flci = " " : dr!xx_flagritenuta = " " : dr!xx_flagnotula = " " : dr!xx_spezzascad = "N" : dr!xx_creascadenza = "N" : dr!xx_ivadifferita = " "
                    dr!pn_iednumregr = 0 : dr!pn_iedrigaregr = 0 : dr!xx_codcacad = 0 : dr!xx_codcacaa = 0 : dr!xx_scadid = 0
                    dt = HostDb.Query("SELECT an_descr1, an_accperi, an_flci, an_codcacad, an_codcacaa, an_ritenuta FROM anagra WHERE codditt=@p0 AND an_conto=@p1", strDitta, nConto)
                    ' Analytic detail applies only when the company uses analytic accounting and
                    ' the account's an_flci is "S"; the account's two analytic codes are copied to
                    ' the line.
                    If (bCa Or bCa2) AndAlso dt.Rows.Count > 0 AndAlso NTSCStr(dt.Rows(0)!an_flci) = "S" Then
                        dr!xx_flci = "1" : dr!xx_codcacad = dt.Rows(0)!an_codcacad : dr!xx_codcacaa = dt.Rows(0)!an_codcacaa
                    End If
                    ' A missing account gives "N", which needs no competence dates.
                    dr!xx_accperi = If(dt.Rows.Count > 0, NTSCStr(dt.Rows(0)!an_accperi), "N")
                    ' Any an_ritenuta value except "N" makes RitenutaIvaDiff treat the supplier as
                    ' subject to withholding.
                    Dim bRitenuta As Boolean = dt.Rows.Count > 0 AndAlso NTSCStr(dt.Rows(0)!an_ritenuta) <> "N"
                    dr!xx_conto = If(dt.Rows.Count > 0, NTSCStr(dt.Rows(0)!an_descr1), "")
                    dt = HostDb.Query("SELECT an_descr1 FROM anagra WHERE codditt=@p0 AND an_conto=@p1", strDitta, nControp)
                    dr!xx_controp = If(dt.Rows.Count > 0, NTSCStr(dt.Rows(0)(0)), "")
                    ' Date di competenza che il conto richiede
                    Select Case NTSCStr(dr!xx_accperi)
                        ' "D" uses the registration date as both start and end, and "I" as the VAT
                        ' competence date; an "S" account gets no dates here, so
                        ' ControllaDateCompEconomica fails until the user supplies them.
                        Case "D" : dr!pn_datini = dDatreg : dr!pn_datfin = dDatreg
                        Case "I" : dr!pn_dtcomiva = dDatreg
                    End Select
                    ' A missing account takes precedence over the causale error and also skips the
                    ' due-date search.
                    If NTSCStr(dr!xx_conto) = "" Then
                        dr!xx_errore = "errore - conto " & nConto & " inesistente"
                    ElseIf nRiga = 1 AndAlso strErrore = "" Then
                        ' Scadenza aperta saldata dal movimento, per partita
                        dt = HostDb.Query("SELECT sc_id, sc_importo FROM scaden WHERE codditt=@p0 AND sc_conto=@p1 AND sc_annpar=@p2 AND sc_alfpar=@p3 AND sc_numpar=@p4 " &
                                          "AND sc_saldato='N' ORDER BY sc_datsca, sc_id", strDitta, nConto, NTSCInt(v(7)), v(8).Trim, NTSCInt(v(9)))
                        ' Takes the earliest open due date of the partita that no earlier record
                        ' has claimed. Example: with open due dates A before B, the first record
                        ' takes A, the second B, and a third gets ERR_SCADENZA.
                        Dim drScad As DataRow = Array.Find(dt.Select(), Function(r) Not lstScad.Contains(NTSCInt(r!sc_id)))
                        If drScad Is Nothing Then
                            dr!xx_errore = ERR_SCADENZA
                        Else
                            lstScad.Add(NTSCInt(drScad!sc_id))
                            dr!xx_scadid = drScad!sc_id
                            ' Example: 300 paid against a 500 due date sets "S", so the save
                            ' reduces it to 200; 500 or more closes it.
                            dr!xx_spezzascad = If(dImporto < NTSCDec(drScad!sc_importo), "S", "N")
                            dr!xx_errore = ""
                        End If
                    Else
                        dr!xx_errore = If(nRiga = 1, strErrore, "")
                    End If
                    dtPn.Rows.Add(dr)
                    If nRiga = 1 AndAlso NTSCStr(dr!xx_conto) <> "" Then RitenutaIvaDiff(dr, bIncasso, bRitenuta)
                    If NTSCStr(dr!xx_flci) = "1" Then RipartizioneCA(dr)
                    ' Values follow SALDI's column order: date, number, account, year, debit,
                    ' credit.
                    dtSaldi.Rows.Add(dDatreg, dr!pn_numreg, nConto, nAnno, dr!pn_dare, dr!pn_avere)
                Next
            Next
            ' Every row of the preview starts as Unchanged, so later user edits show up as
            ' modified rows.
            ds.AcceptChanges()
            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    ''' <summary>A payment to a supplier subject to withholding waits for its withholding (PAGCOMP with
    ''' rtp_progr 0), and is a fee note's when an open fee note has its document number; a collection
    ''' with the deferred-VAT causale is linked to the customer's invoice of its document number.</summary>
    Private Sub RitenutaIvaDiff(ByVal dr As DataRow, ByVal bIncasso As Boolean, ByVal bRitenuta As Boolean)
        Dim dt As DataTable
        If Not bIncasso Then
            ' A payment to an account not subject to withholding needs nothing more.
            If Not bRitenuta Then Return
            dr!xx_flagritenuta = "S"
            ' The PAGCOMP row starts with progr 0 and no RITENUT row; RitenutePag finds this row
            ' by its key and records the withholding the user picks.
            dr.Table.DataSet.Tables("PAGCOMP").Rows.Add(dr!pn_datreg, dr!pn_numreg, dr!pn_riga, 0)
            ' An open fee note is one with the same account and document number whose paid amount
            ' is still below its total.
            dt = HostDb.Query("SELECT ri_progr FROM ritenute WHERE codditt=@p0 AND ri_conto=@p1 AND ri_notula='S' AND ri_numdoc=@p2 AND ri_pagato < ri_totale", dr!codditt, dr!pn_conto, dr!pn_numdoc)
            If dt.Rows.Count > 0 Then dr!xx_flagnotula = "S"
        ElseIf NTSCInt(dr!pn_causale) = nIvaDiff Then
            dr!xx_ivadifferita = "S"
            dt = HostDb.Query("SELECT id_datreg, id_numreg, id_riga FROM ivadiff WHERE codditt=@p0 AND id_conto=@p1 AND id_numdoc=@p2 AND id_incassato < id_totale " &
                              "ORDER BY id_datreg, id_numreg", dr!codditt, dr!pn_conto, dr!pn_numdoc)
            ' The oldest open invoice with the document number that no other collection of the
            ' preview already links to. Example: two collections of one document number link to
            ' two different invoice lines.
            Dim drFatt As DataRow = Array.Find(dt.Select(), Function(r) Not FatturaCollegata(dr.Table.DataSet, r(0), r(1), r(2)))
            If drFatt IsNot Nothing Then
                dr!pn_ieddatregr = drFatt(0) : dr!pn_iednumregr = drFatt(1) : dr!pn_iedrigaregr = drFatt(2)
            ElseIf NTSCStr(dr!xx_errore) = "" Then
                dr!xx_errore = strSellIvaDiffMan
            End If
        End If
    End Sub

    ''' <summary>A collection of the preview is already linked to this deferred-VAT invoice.</summary>
    Public Shared Function FatturaCollegata(ByVal ds As DataSet, ByVal oDatreg As Object, ByVal oNumreg As Object, ByVal oRiga As Object) As Boolean
        ' Matches every PRINOT row of the preview, including links made by hand through
        ' IncassoIvaDiff, using a date literal built by CDataSQL.
        Return ds.Tables("PRINOT").Select("pn_ieddatregr = " & CDataSQL(oDatreg) & " AND pn_iednumregr = " & NTSCInt(oNumreg) & " AND pn_iedrigaregr = " & NTSCInt(oRiga)).Length > 0
    End Function

    ''' <summary>The line's analytic detail from its account's allocation (the options' job number where
    ''' the allocation names none); none when the account has no allocation.</summary>
    Private Sub RipartizioneCA(ByVal dr As DataRow)
        Dim strP As String = If(bCa2, "pa2_", "pa_")
        Dim dtCa As DataTable = dr.Table.DataSet.Tables(If(bCa2, "PRIANA2FULL", "PRIANAFULL"))
        ' The allocation rows come ordered by cost centre, so the last one, which absorbs the
        ' rounding, is always the same.
        Dim dtRip As DataTable = HostDb.Query("SELECT rc_codcena, rc_perc, rc_commeca FROM ripca WHERE codditt=@p0 AND rc_conto=@p1 ORDER BY rc_codcena", dr!codditt, dr!pn_conto)
        Dim dResto As Decimal = NTSCDec(dr!pn_importo)
        For i As Integer = 0 To dtRip.Rows.Count - 1
            Dim drCa As DataRow = dtCa.NewRow
            ' The last share is whatever remains, so the shares add up to the line's amount.
            ' Example: 100 at 33, 33 and 34 percent gives 33.00, 33.00 and 34.00; at 50 and 30 it
            ' gives 50.00 and then 50.00.
            Dim dQuota As Decimal = If(i = dtRip.Rows.Count - 1, dResto, Math.Round(NTSCDec(dr!pn_importo) * NTSCDec(dtRip.Rows(i)!rc_perc) / 100, 2))
            dResto -= dQuota
            drCa(strP & "datreg") = dr!pn_datreg : drCa(strP & "numreg") = dr!pn_numreg : drCa(strP & "riga") = dr!pn_riga
            drCa(strP & "codcena") = dtRip.Rows(i)!rc_codcena : drCa(strP & "importo") = dQuota
            ' Dates are copied from the line, which is what
            ' ControllaDateCompentenzaSeUgualiFraCgCa checks.
            drCa(strP & "datini") = dr!pn_datini : drCa(strP & "datfin") = dr!pn_datfin
            drCa(strP & "commeca") = If(NTSCInt(dtRip.Rows(i)!rc_commeca) <> 0, dtRip.Rows(i)!rc_commeca, nCommessaAutoCA)
            dtCa.Rows.Add(drCa)
        Next
    End Sub

    ''' <summary>Records the journal print on the registrations just saved.</summary>
    Public Overridable Sub AggiornaOperatDopoStampa()
        Try
            ' No transaction here, so each registration's update stands on its own; with no save
            ' yet the list is empty and nothing is updated.
            Using cn As Common.DbConnection = OpenConnection()
                For Each vReg As Object() In lstSalvate
                    ' vReg is the {company, date, number} array, passed as @p0 to @p2; every line
                    ' of the registration gets the flag.
                    HostDb.Execute(cn, Nothing, "UPDATE prinot SET pn_stampato='S' WHERE codditt=@p0 AND pn_datreg=@p1 AND pn_numreg=@p2", vReg)
                Next
            End Using
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Private Shared Function Registrazione(ByVal oDatreg As Object, ByVal oNumreg As Object) As String
        ' Key shared by both lines of a registration, so an error on either line excludes the
        ' whole registration from every step of the save.
        Return NTSCStr(oDatreg) & "|" & NTSCStr(oNumreg)
    End Function

    ''' <summary>In one transaction: the registrations without errors into the ledger, their due dates
    ''' closed or reduced (placeholders written settled), their deferred-VAT collections and withholdings,
    ''' the analytic detail, the balances updated. False, with nothing written, when anything fails.</summary>
    Public Overridable Function SalvaDatiImportati(ByVal strDitta As String, ByRef ds As DataSet) As Boolean
        Dim cn As Common.DbConnection = Nothing
        Dim tr As Common.DbTransaction = Nothing
        Dim lstReg As New List(Of Object())
        Try
            Dim dtPn As DataTable = ds.Tables("PRINOT")
            ' First pass: collects the registrations with any erroneous line before anything is
            ' written.
            Dim lstErr As New List(Of String)
            For Each dr As DataRow In dtPn.Rows
                If NTSCStr(dr!xx_errore).Trim <> "" Then lstErr.Add(Registrazione(dr!pn_datreg, dr!pn_numreg))
            Next
            cn = OpenConnection()
            tr = cn.BeginTransaction()
            For Each dr As DataRow In dtPn.Rows
                If lstErr.Contains(Registrazione(dr!pn_datreg, dr!pn_numreg)) Then Continue For
                If NTSCInt(dr!pn_riga) = 1 Then lstReg.Add({strDitta, dr!pn_datreg, dr!pn_numreg})
                HostDb.Execute(cn, tr, "INSERT INTO prinot (codditt, pn_datreg, pn_numreg, pn_riga, pn_causale, pn_conto, pn_controp, pn_dare, pn_avere, pn_descr, " &
                               "pn_datdoc, pn_numdoc, pn_alfdoc, pn_annpar, pn_alfpar, pn_numpar, pn_dtvaluta, pn_datini, pn_datfin, pn_codvalu, pn_cambio, " &
                               "pn_dareval, pn_avereval, pn_escomp, pn_opnome, pn_ultagg, pn_ieddatregr, pn_iednumregr, pn_iedrigaregr) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6," &
                               "@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,@p21,@p22,@p23,@p24,@p25,@p26,@p27,@p28)", strDitta, dr!pn_datreg,
                               dr!pn_numreg, dr!pn_riga, dr!pn_causale, dr!pn_conto, dr!pn_controp, dr!pn_dare, dr!pn_avere, dr!pn_descr, dr!pn_datdoc, dr!pn_numdoc,
                               dr!pn_alfdoc, dr!pn_annpar, dr!pn_alfpar, dr!pn_numpar, dr!pn_dtvaluta, dr!pn_datini, dr!pn_datfin, dr!pn_codvalu, dr!pn_cambio,
                               dr!pn_dareval, dr!pn_avereval, dr!pn_escomp, dr!pn_opnome, dr!pn_ultagg, dr!pn_ieddatregr, dr!pn_iednumregr, dr!pn_iedrigaregr)
                If NTSCInt(dr!xx_scadid) <> 0 Then
                    If NTSCStr(dr!xx_spezzascad) = "S" Then
                        HostDb.Execute(cn, tr, "UPDATE scaden SET sc_importo = sc_importo - @p0 WHERE sc_id=@p1", dr!pn_importo, dr!xx_scadid)
                    Else
                        HostDb.Execute(cn, tr, "UPDATE scaden SET sc_saldato='S' WHERE sc_id=@p0", dr!xx_scadid)
                    End If
                End If
                ' The placeholder from CreaScadenzaFittizia is written already settled, dated on
                ' the registration date, with the line's partita and document.
                If NTSCStr(dr!xx_creascadenza) = "S" Then
                    HostDb.Execute(cn, tr, "INSERT INTO scaden (codditt, sc_conto, sc_controp, sc_datsca, sc_importo, sc_annpar, sc_alfpar, sc_numpar, sc_datdoc, sc_numdoc, " &
                                   "sc_descr, sc_saldato) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,'S')", strDitta, dr!pn_conto, dr!pn_controp,
                                   dr!pn_datreg, dr!pn_importo, dr!pn_annpar, dr!pn_alfpar, dr!pn_numpar, dr!pn_datdoc, dr!pn_numdoc, dr!pn_descr)
                End If
            Next
            ' Runs after all prinot inserts, so RigheGiro's MAX(pn_riga) sees the registration's
            ' imported lines and appends after them.
            For Each dr As DataRow In dtPn.Select("xx_ivadifferita = 'S' AND pn_iednumregr <> 0")
                If Not lstErr.Contains(Registrazione(dr!pn_datreg, dr!pn_numreg)) Then IvaDiffEsigibile(cn, tr, dr)
            Next
            For Each drPc As DataRow In ds.Tables("PAGCOMP").Rows
                If lstErr.Contains(Registrazione(drPc!rtp_datreg, drPc!rtp_numreg)) Then Continue For
                HostDb.Execute(cn, tr, "INSERT INTO pagcomp (codditt, rtp_datreg, rtp_numreg, rtp_riga, rtp_progr) VALUES (@p0,@p1,@p2,@p3,@p4)", strDitta,
                               drPc!rtp_datreg, drPc!rtp_numreg, drPc!rtp_riga, drPc!rtp_progr)
            Next
            For Each drRt As DataRow In ds.Tables("RITENUT").Rows
                ' Also runs after the prinot inserts, since RitenutaPagata may append transfer
                ' lines through RigheGiro.
                If Not lstErr.Contains(Registrazione(drRt!rt_datreg, drRt!rt_numreg)) Then RitenutaPagata(cn, tr, drRt)
            Next
            Dim strP As String = If(bCa2, "pa2_", "pa_")
            ' Rows of either analytic table go into priana with the pa_ columns, and pa_doppia
            ' records which mode they came from.
            For Each drCa As DataRow In ds.Tables(If(bCa2, "PRIANA2FULL", "PRIANAFULL")).Rows
                If lstErr.Contains(Registrazione(drCa(strP & "datreg"), drCa(strP & "numreg"))) Then Continue For
                HostDb.Execute(cn, tr, "INSERT INTO priana (codditt, pa_datreg, pa_numreg, pa_riga, pa_codcena, pa_importo, pa_datini, pa_datfin, pa_commeca, pa_doppia) " &
                               "VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9)", strDitta, drCa(strP & "datreg"), drCa(strP & "numreg"), drCa(strP & "riga"),
                               NTSCInt(drCa(strP & "codcena")), NTSCDec(drCa(strP & "importo")), drCa(strP & "datini"), drCa(strP & "datfin"), NTSCInt(drCa(strP & "commeca")), If(bCa2, "S", "N"))
            Next
            For Each dr As DataRow In ds.Tables("SALDI").Rows
                If lstErr.Contains(Registrazione(dr!rx_datreg, dr!rx_numreg)) Then Continue For
                Saldo(cn, tr, strDitta, dr!rx_conto, dr!rx_anno, dr!rx_dare, dr!rx_avere)
            Next
            ' lstSalvate changes only after a successful commit, so a failed save leaves the
            ' previous list for AggiornaOperatDopoStampa.
            tr.Commit()
            lstSalvate = lstReg
            Return True
        Catch ex As Exception
            ' A failure at any step rolls back every insert and update of this save.
            If tr IsNot Nothing Then tr.Rollback()
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        Finally
            ' The connection is disposed on both success and failure.
            If cn IsNot Nothing Then cn.Dispose()
        End Try
    End Function

    Private Shared Sub Saldo(ByVal cn As Common.DbConnection, ByVal tr As Common.DbTransaction, ByVal strDitta As String, ByVal nConto As Object, ByVal nAnno As Object,
                             ByVal dDare As Object, ByVal dAvere As Object)
        ' Adds to the existing year balance of the account, or creates it. Example: dare 100 plus
        ' a line of 50 gives 150. ON CONFLICT needs a unique key on (codditt, sa_conto, sa_anno).
        HostDb.Execute(cn, tr, "INSERT INTO saldi (codditt, sa_conto, sa_anno, sa_dare, sa_avere) VALUES (@p0,@p1,@p2,@p3,@p4) ON CONFLICT (codditt, sa_conto, sa_anno) " &
                       "DO UPDATE SET sa_dare = saldi.sa_dare + EXCLUDED.sa_dare, sa_avere = saldi.sa_avere + EXCLUDED.sa_avere", strDitta, nConto, nAnno, dDare, dAvere)
    End Sub

    ''' <summary>Two lines added to the registration of dr, with their balances: nConto in debit and
    ''' nControp in credit of dImporto.</summary>
    Private Sub RigheGiro(ByVal cn As Common.DbConnection, ByVal tr As Common.DbTransaction, ByVal dr As DataRow, ByVal nCausale As Integer,
                          ByVal nConto As Integer, ByVal nControp As Integer, ByVal dImporto As Decimal)
        Dim nRiga As Integer = NTSCInt(HostDb.Query(cn, tr, "SELECT MAX(pn_riga) FROM prinot WHERE codditt=@p0 AND pn_datreg=@p1 AND pn_numreg=@p2", dr!codditt, dr!pn_datreg, dr!pn_numreg).Rows(0)(0))
        ' First nConto in debit with nControp as counterpart, then nControp in credit with nConto
        ' as counterpart, so the two added lines balance.
        For Each v As Object() In {New Object() {nConto, nControp, dImporto, 0D}, New Object() {nControp, nConto, 0D, dImporto}}
            nRiga += 1
            HostDb.Execute(cn, tr, "INSERT INTO prinot (codditt, pn_datreg, pn_numreg, pn_riga, pn_causale, pn_conto, pn_controp, pn_dare, pn_avere, pn_descr, pn_escomp, " &
                           "pn_opnome) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11)", dr!codditt, dr!pn_datreg, dr!pn_numreg, nRiga, nCausale, v(0), v(1),
                           v(2), v(3), dr!pn_descr, dr!pn_escomp, dr!pn_opnome)
            ' Each added line also updates its account's balance for the registration's year
            ' (pn_escomp).
            Saldo(cn, tr, NTSCStr(dr!codditt), v(0), dr!pn_escomp, v(2), v(3))
        Next
    End Sub

    ''' <summary>A linked collection of a deferred-VAT invoice: the invoice's collected amount and the VAT
    ''' that becomes due, moved with the deferred-VAT causale from the invoice's VAT account to the storno
    ''' account when the options set one.</summary>
    Private Sub IvaDiffEsigibile(ByVal cn As Common.DbConnection, ByVal tr As Common.DbTransaction, ByVal dr As DataRow)
        Dim vChiave() As Object = {dr!codditt, dr!pn_ieddatregr, dr!pn_iednumregr, dr!pn_iedrigaregr}
        ' FOR UPDATE locks the invoice row until the transaction ends, so the collected VAT is
        ' read and raised without another save in between.
        Dim drFatt As DataRow = HostDb.Query(cn, tr, "SELECT id_totale, id_imposta, id_ivaesig, id_contoiva FROM ivadiff WHERE codditt=@p0 AND id_datreg=@p1 AND id_numreg=@p2 " &
                                             "AND id_riga=@p3 FOR UPDATE", vChiave).Rows(0)
        ' VAT in proportion to the amount collected, capped at what is still due. Example: total
        ' 1220, VAT 220, collected 610 gives 110; a later 700 gives 126.23, capped to the
        ' remaining 110.
        Dim dIva As Decimal = Math.Min(NTSCDec(drFatt!id_imposta) - NTSCDec(drFatt!id_ivaesig), Math.Round(NTSCDec(drFatt!id_imposta) * NTSCDec(dr!pn_importo) / NTSCDec(drFatt!id_totale), 2))
        ' The collected amount and the VAT become @p4 and @p5 after the four key values.
        HostDb.Execute(cn, tr, "UPDATE ivadiff SET id_incassato = id_incassato + @p4, id_ivaesig = id_ivaesig + @p5 WHERE codditt=@p0 AND id_datreg=@p1 AND id_numreg=@p2 AND id_riga=@p3",
                       vChiave.Concat({dr!pn_importo, dIva}).ToArray)
        ' Debits the invoice's VAT account and credits the storno account, with the deferred-VAT
        ' causale, only when the option names an account and there is VAT to move.
        If nContoStornoIvaEsigibilitaDifferita <> 0 AndAlso dIva > 0 Then RigheGiro(cn, tr, dr, nIvaDiff, NTSCInt(drFatt!id_contoiva), nContoStornoIvaEsigibilitaDifferita, dIva)
    End Sub

    ''' <summary>The withholding of a payment line: recorded, what it settles added to the withholding's
    ''' paid amount, and the amount withheld moved to the options' tax account of the supplier's kind
    ''' (from the transit account, when the options record withholding there at invoice time).</summary>
    Private Sub RitenutaPagata(ByVal cn As Common.DbConnection, ByVal tr As Common.DbTransaction, ByVal drRt As DataRow)
        ' The payment line in the preview that owns this withholding, found by date, number and
        ' line.
        Dim drPn As DataRow = drRt.Table.DataSet.Tables("PRINOT").Select("pn_datreg = " & CDataSQL(drRt!rt_datreg) & " AND pn_numreg = " & NTSCInt(drRt!rt_numreg) & " AND pn_riga = " & NTSCInt(drRt!rt_riga))(0)
        HostDb.Execute(cn, tr, "INSERT INTO ritenut (codditt, rt_datreg, rt_numreg, rt_riga, rt_progr, rt_importo, rt_altriprev, rt_prritper) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7)",
                       drPn!codditt, drRt!rt_datreg, drRt!rt_numreg, drRt!rt_riga, drRt!rt_progr, drRt!rt_importo, drRt!rt_altriprev, drRt!rt_prritper)
        ' The withholding's paid amount grows by the net paid plus the withheld parts. Example:
        ' 800 paid, 200 withheld and 0 of rt_prritper add 1000.
        HostDb.Execute(cn, tr, "UPDATE ritenute SET ri_pagato = ri_pagato + @p0 WHERE ri_progr=@p1", NTSCDec(drPn!pn_importo) + NTSCDec(drRt!rt_importo) + NTSCDec(drRt!rt_prritper), drRt!rt_progr)
        ' An an_ritenuta of "P" selects the provvigioni accounts; any other value selects those
        ' for autonomi.
        Dim bProvvigioni As Boolean = NTSCStr(HostDb.Query(cn, tr, "SELECT an_ritenuta FROM anagra WHERE codditt=@p0 AND an_conto=@p1", drPn!codditt, drPn!pn_conto).Rows(0)(0)) = "P"
        Dim nErario As Integer = If(bProvvigioni, nContoProvvigioni, nContoAutonomi)
        Dim nTransito As Integer = If(bProvvigioni, nContoTransitoRitenuteProvvigioni, nContoTransitoRitenuteAutonomi)
        If nErario <> 0 AndAlso NTSCDec(drRt!rt_importo) > 0 Then
            ' Example: 200 withheld, with transit 0 or the option off, debits the supplier and
            ' credits the tax account; with a transit account set and the option on, the transit
            ' account is debited instead.
            RigheGiro(cn, tr, drPn, NTSCInt(drPn!pn_causale), If(bContoTransitoRitenute AndAlso nTransito <> 0, nTransito, NTSCInt(drPn!pn_conto)), nErario, NTSCDec(drRt!rt_importo))
        End If
    End Sub

    ''' <summary>The dates that the line's accrual mode asks for are there and in order.</summary>
    Public Overridable Function ControllaDateCompEconomica(ByVal dr As DataRow) As Boolean
        Select Case NTSCStr(dr!xx_accperi).Trim
            ' "S" needs both dates in order, "D" a start date and "I" a VAT competence date; any
            ' other mode passes.
            Case "S" : Return Not IsDBNull(dr!pn_datini) AndAlso Not IsDBNull(dr!pn_datfin) AndAlso NTSCDate(dr!pn_datini) <= NTSCDate(dr!pn_datfin)
            Case "D" : Return Not IsDBNull(dr!pn_datini)
            Case "I" : Return Not IsDBNull(dr!pn_dtcomiva)
            Case Else : Return True
        End Select
    End Function

    Private Function DettaglioCA(ByVal dr As DataRow) As DataRow()
        Dim strP As String = If(bCa2, "pa2_", "pa_")
        ' The analytic lines of the line, matched on the prefix of the active analytic mode.
        Return dr.Table.DataSet.Tables(If(bCa2, "PRIANA2FULL", "PRIANAFULL")).Select(strP & "datreg = " & CDataSQL(dr!pn_datreg) & " AND " & strP & "numreg = " & NTSCInt(dr!pn_numreg) & " AND " & strP & "riga = " & NTSCInt(dr!pn_riga))
    End Function

    ''' <summary>A line that requires analytic detail has it.</summary>
    Public Overridable Function ControllaSeRigaConCADCCompilata(ByVal dr As DataRow) As Boolean
        ' A line without the analytic flag needs no detail and passes.
        If NTSCStr(dr!xx_flci).Trim = "" Then Return True
        Return DettaglioCA(dr).Length > 0
    End Function

    ''' <summary>The line's analytic detail adds up to its amount.</summary>
    Public Overridable Function ControllaImportoFraCgCa(ByVal dr As DataRow) As Boolean
        If NTSCStr(dr!xx_flci).Trim = "" Then Return True
        Dim d As Decimal = 0
        For Each drCa As DataRow In DettaglioCA(dr)
            d += NTSCDec(drCa(If(bCa2, "pa2_importo", "pa_importo")))
        Next
        ' Exact equality; the detail from RipartizioneCA meets it because the last share takes the
        ' remainder.
        Return d = NTSCDec(dr!pn_importo)
    End Function

    ''' <summary>The detail's competence dates are the line's.</summary>
    Public Overridable Function ControllaDateCompentenzaSeUgualiFraCgCa(ByVal dr As DataRow) As Boolean
        If NTSCStr(dr!xx_flci).Trim = "" Then Return True
        Dim strP As String = If(bCa2, "pa2_", "pa_")
        For Each drCa As DataRow In DettaglioCA(dr)
            ' Compared as NTSCStr strings; any differing detail line fails the check.
            If NTSCStr(drCa(strP & "datini")) <> NTSCStr(dr!pn_datini) OrElse NTSCStr(drCa(strP & "datfin")) <> NTSCStr(dr!pn_datfin) Then Return False
        Next
        Return True
    End Function

    ''' <summary>Links the payment line dr (line nRiga) to the withholding that the user picks among the
    ''' supplier's open ones ("VISSERITF:"), proposing its withholding in proportion to the amount paid
    ''' when the choice changes, then lets the user revise it ("VISRITPAG:"). An empty choice changes
    ''' nothing.</summary>
    Public Overridable Sub RitenutePag(ByVal nConto As Integer, ByVal strDesConto As String, ByVal nTipo As Integer, ByVal nRiga As Integer, ByVal dImporto As Decimal,
                                      ByVal strDarave As String, ByVal bNotaCred As Boolean, ByVal dr As DataRow, ByVal b1 As Boolean, ByVal b2 As Boolean,
                                      ByVal strDatreg As String, ByVal nNumreg As Integer, ByVal str As String)
        Try
            ' The reply is "|"-separated, and its fourth field is the chosen withholding's
            ' ri_progr.
            Dim vScelta() As String = ThrowRemoteEvent(New NTSEventArgs("VISSERITF:", dImporto & "|" & nConto & "|" & strDesConto & "|" & bNotaCred)).Split("|"c)
            ' A choice with fewer than four fields, such as a cancelled one, returns before
            ' anything changes.
            If vScelta.Length < 4 Then Return
            Dim ds As DataSet = dr.Table.DataSet
            ' {0} is replaced with "rtp_" or "rt_", and the key uses nRiga rather than the row's
            ' pn_riga.
            Dim strChiave As String = "{0}datreg = " & CDataSQL(dr!pn_datreg) & " AND {0}numreg = " & NTSCInt(dr!pn_numreg) & " AND {0}riga = " & nRiga
            Dim vPag() As DataRow = ds.Tables("PAGCOMP").Select(String.Format(strChiave, "rtp_"))
            ' Reuses the PAGCOMP row made by RitenutaIvaDiff or adds one, so each line ends up
            ' with a single payment link.
            Dim drPag As DataRow = If(vPag.Length > 0, vPag(0), ds.Tables("PAGCOMP").Rows.Add(dr!pn_datreg, dr!pn_numreg, nRiga, 0))
            Dim vRit() As DataRow = ds.Tables("RITENUT").Select(String.Format(strChiave, "rt_"))
            Dim nProgr As Integer = NTSCInt(vScelta(3))
            ' A new or changed choice discards the old proposal and computes a new one; choosing
            ' the same withholding again keeps amounts the user already revised.
            If vRit.Length = 0 OrElse NTSCInt(drPag!rtp_progr) <> nProgr Then
                For Each drRit As DataRow In vRit
                    drRit.Delete()
                Next
                Dim drRi As DataRow = HostDb.Query("SELECT ri_totale - ri_ritenuta - ri_prritper AS netto, ri_ritenuta, ri_altriprev, ri_prritper FROM ritenute WHERE ri_progr=@p0", nProgr).Rows(0)
                ' Example: net 800 and 400 paid give 0.5, so a withholding of 200 proposes 100;
                ' paying more than the net caps the share at 1, and a net of zero or less takes
                ' the whole.
                Dim dQuota As Decimal = If(NTSCDec(drRi!netto) <= 0, 1D, Math.Min(1D, dImporto / NTSCDec(drRi!netto)))
                ds.Tables("RITENUT").Rows.Add(dr!pn_datreg, dr!pn_numreg, nRiga, nProgr, Math.Round(NTSCDec(drRi!ri_ritenuta) * dQuota, 2),
                                              Math.Round(NTSCDec(drRi!ri_altriprev) * dQuota, 2), Math.Round(NTSCDec(drRi!ri_prritper) * dQuota, 2))
            End If
            drPag!rtp_progr = nProgr
            Dim vTot() As String = ThrowRemoteEvent(New NTSEventArgs("VISRITPAG:", nRiga & "|" & strDesConto & "|" & strDatreg & "|" & nNumreg)).Split("|"c)
            ' Only a three-amount reply overrides the proposal; the RITENUT row always exists here
            ' because it was either found or just added.
            If vTot.Length = 3 Then
                Dim drRit As DataRow = ds.Tables("RITENUT").Select(String.Format(strChiave, "rt_"))(0)
                drRit!rt_importo = NTSCDec(vTot(0)) : drRit!rt_altriprev = NTSCDec(vTot(1)) : drRit!rt_prritper = NTSCDec(vTot(2))
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>Links the collection dr to the customer's deferred-VAT invoice that the user picks
    ''' ("VISSELIVA:") and clears its error; an empty choice changes nothing.</summary>
    Public Overridable Sub IncassoIvaDiff(ByVal nConto As Integer, ByVal strDesConto As String, ByVal nRiga As Integer, ByVal dImporto As Decimal,
                                          ByVal strDarave As String, ByVal bNotaCred As Boolean, ByVal dr As DataRow, ByVal b1 As Boolean, ByVal o As Object)
        Try
            Dim vScelta() As String = ThrowRemoteEvent(New NTSEventArgs("VISSELIVA:", dImporto & "|" & nConto & "|" & strDesConto)).Split("|"c)
            ' A reply with fewer than three fields (date, number, line) leaves the collection as
            ' it is.
            If vScelta.Length < 3 Then Return
            dr!pn_ieddatregr = NTSCDate(vScelta(0)) : dr!pn_iednumregr = NTSCInt(vScelta(1)) : dr!pn_iedrigaregr = NTSCInt(vScelta(2))
            ' Only the manual-selection error is cleared; any other error on the line stays.
            If NTSCStr(dr!xx_errore) = strSellIvaDiffMan Then dr!xx_errore = ""
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>A row whose due date was not found gets a placeholder one, of its account, amount and
    ''' date, that the save writes already settled.</summary>
    Public Overridable Sub CreaScadenzaFittizia(ByVal dr As DataRow)
        ' Applies only to rows whose due date was not found; xx_scadid stays 0, so the save
        ' inserts the placeholder and does not touch existing due dates.
        If NTSCStr(dr!xx_errore) <> ERR_SCADENZA Then Return
        dr!xx_creascadenza = "S"
        dr!xx_errore = ""
    End Sub
End Class
