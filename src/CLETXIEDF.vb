Imports System.IO
Imports SytaVan.CLN__STD

''' <summary>
''' Entity of the DocFinance bridge: options, exports of the chart of accounts and of the due dates,
''' import of collections and payments into the ledger.
''' </summary>
Public Class CLETXIEDF
    Inherits CLE__BASE

    Public strFileName As String = ""
    Public strFileNameInso As String = ""
    Public strDittaCorrente As String = ""
    Public strLogIedf As String = ""

    'Dati ditta
    Public bCa As Boolean
    Public bCa2 As Boolean
    Public bGestRID As Boolean
    Public nIvaDiff As Integer = -1
    Public strSellIvaDiffMan As String = ""

    'Opzioni
    Public nContoAutonomi As Integer
    Public nContoProvvigioni As Integer
    Public bGestRIDSEPA As Boolean
    Public bRiportaDescrScadenSuNote As Boolean
    Public strContoEffetti As String = "No"
    Public strContoEffettiNote As String = ""
    Public nCausaleIvaEsigibilitàDifferita As Integer
    Public nContoStornoIvaEsigibilitaDifferita As Integer
    Public nCommessaAutoCA As Integer
    Public bContoTransitoRitenute As Boolean
    Public nContoTransitoRitenuteAutonomi As Integer
    Public nContoTransitoRitenuteProvvigioni As Integer
    Public nContoBancaInso As Integer
    Public bEsportaNumCommessa As Boolean

    Public strDittaDocFinance As String = ""

    ' Tracciati DocFinance: testo, un record per riga, campi separati da ";" in quest'ordine,
    ' date gg/mm/aaaa, importi con il punto decimale.
    ' Piano dei conti (PDC): ditta DocFinance;conto;descrizione;tipo (C cliente, F fornitore, S generico);partita IVA
    ' Scadenze (SCA): ditta DocFinance;tipo (C, F, E conto effetti);conto;descrizione conto;data scadenza;importo;
    '   anno partita;serie partita;numero partita;data documento;numero documento;tipo pagamento;provenienza;
    '   note;IBAN;id mandato SEPA;data mandato SEPA;commessa
    Public Const SEP As String = ";"

    Public Overridable Sub InitExt(ByVal strDitta As String)
        Dim dt As DataTable
        Try
            strDittaCorrente = strDitta
            dt = HostDb.Query("SELECT dt_gestca, dt_gestcadc, dt_gestrid FROM tabditt WHERE codditt=@p0", strDitta)
            If dt.Rows.Count > 0 Then
                bCa = NTSCStr(dt.Rows(0)!dt_gestca) = "S"
                bCa2 = NTSCStr(dt.Rows(0)!dt_gestcadc) = "S"
                bGestRID = NTSCStr(dt.Rows(0)!dt_gestrid) = "S"
            End If
            LeggiOpzioni()
            nIvaDiff = If(nCausaleIvaEsigibilitàDifferita = 0, -1, nCausaleIvaEsigibilitàDifferita)
            strSellIvaDiffMan = oApp.Tr(Me, 128230022698279401, "errore - selezionare manualmente la fattura IVA ad esigibilità differita")
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Private Function Opzione(ByVal strKey As String, ByVal strDefault As String) As String
        Return GetSettingBus("BSTXIEDF", "OPZIONI", strDittaCorrente, strKey, strDefault, " ", strDefault)
    End Function

    ''' <summary>The options that FRMTXOPZI saves, under the same keys.</summary>
    Public Overridable Sub LeggiOpzioni()
        Try
            nContoAutonomi = NTSCInt(Opzione("ContoAutonomi", "0"))
            nContoProvvigioni = NTSCInt(Opzione("ContoProvvigioni", "0"))
            bGestRIDSEPA = NTSCInt(Opzione("GestRIDSEPA", "0")) <> 0
            bRiportaDescrScadenSuNote = NTSCInt(Opzione("RiportaDescrScadenSuNote", "0")) <> 0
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
            strDittaDocFinance = GetSettingBus("BSTXIEDF", "OPZIONI", ".", strDittaCorrente, "", " ", "").Trim
            If strDittaDocFinance = "" Then strDittaDocFinance = strDittaCorrente
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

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

    Private Shared Function Campo(ByVal o As Object) As String
        If TypeOf o Is Decimal Then Return CDec(o).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
        If TypeOf o Is Date Then Return CDate(o).ToString("dd/MM/yyyy")
        Return NTSCStr(o).Replace(SEP, ",").Replace(vbCr, " ").Replace(vbLf, " ").Trim
    End Function

    Private Function Record(ByVal ParamArray vCampi() As Object) As String
        Return strDittaDocFinance & SEP & String.Join(SEP, Array.ConvertAll(vCampi, AddressOf Campo))
    End Function

    Private Sub Progress(ByVal strTipo As String, ByVal n As Integer)
        ThrowRemoteEvent(New NTSEventArgs(strTipo, n.ToString))
    End Sub

    ''' <summary>The company's accounts, all or those new or changed since dData, to strFileName.</summary>
    Public Overridable Function EsportaPDC(ByRef ds As DataSet, ByVal strDitta As String, ByVal bAll As Boolean, ByVal bNonAgg As Boolean, ByVal dData As Date) As Boolean
        Dim dt As DataTable
        Try
            strDittaCorrente = strDitta
            LeggiOpzioni()
            dt = HostDb.Query("SELECT an_conto, an_descr1, an_tipo, an_pariva FROM anagra WHERE codditt=@p0 AND (@p1 OR an_ultagg >= @p2) ORDER BY an_conto", strDitta, bAll, dData.Date)
            dt.TableName = "ANAGRA"
            ds = New DataSet
            ds.Tables.Add(dt)
            Progress("PROGRESS_START", dt.Rows.Count)
            Using sw As New StreamWriter(strFileName, False)
                For i As Integer = 0 To dt.Rows.Count - 1
                    With dt.Rows(i)
                        sw.WriteLine(Record(!an_conto, !an_descr1, !an_tipo, !an_pariva))
                    End With
                    Progress("PROGRESS_STEP", i + 1)
                Next
            End Using
            If Not bNonAgg Then SaveSettingBus("BSTXIEDF", "RECENT", ".", "DataPDC", NTSCStr(Date.Today), " ", "NS.", "...", "...")
            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    ''' <summary>The company's open due dates to strFileName, shaped by the options of tab 2; a due date
    ''' that can't be written whole is left out and named in strLogIedf.</summary>
    Public Overridable Function EsportaScadenziario(ByRef ds As DataSet, ByVal strDitta As String, ByVal bBO As Boolean, ByVal bOR As Boolean) As Boolean
        Const strSel As String = "SELECT s.*, a.an_descr1, a.an_tipo FROM scaden s JOIN anagra a ON a.codditt = s.codditt AND a.an_conto = s.sc_conto " &
                                 "WHERE s.codditt = @p0 AND s.sc_saldato = 'N' AND "
        Dim dt, dtEff As DataTable
        Dim strNote As String
        Try
            strDittaCorrente = strDitta
            strLogIedf = ""
            LeggiOpzioni()
            dt = HostDb.Query(strSel & "a.an_tipo IN ('C','F') AND (s.sc_prov NOT IN ('BO','OR') OR (s.sc_prov = 'BO' AND @p1) OR (s.sc_prov = 'OR' AND @p2)) " &
                              "ORDER BY s.sc_datsca, s.sc_id", strDitta, bBO, bOR)
            dt.TableName = "SCADEN"
            ' Scadenze aperte del conto effetti: da personalizzazioni CG o dalle contropartite delle scadenze
            Select Case strContoEffetti
                Case "SiTABPECG"
                    Dim nConto As Integer = 0
                    LeggiContoEffetti(nConto)
                    dtEff = HostDb.Query(strSel & "s.sc_conto = @p1 ORDER BY s.sc_datsca, s.sc_id", strDitta, nConto)
                Case "SiSCADEN"
                    dtEff = HostDb.Query(strSel & "a.an_tipo = 'S' AND s.sc_conto IN (SELECT sc_controp FROM scaden WHERE codditt = @p0 AND sc_saldato = 'N') " &
                                         "ORDER BY s.sc_datsca, s.sc_id", strDitta)
                Case Else
                    dtEff = dt.Clone
            End Select
            For Each dr As DataRow In dtEff.Rows
                dr("an_tipo") = "E"
            Next
            dt.Merge(dtEff)
            ds = New DataSet
            ds.Tables.Add(dt)
            Progress("PROGRESS_START", dt.Rows.Count)
            Using sw As New StreamWriter(strFileName, False)
                For i As Integer = 0 To dt.Rows.Count - 1
                    With dt.Rows(i)
                        Dim bRid As Boolean = NTSCStr(!sc_tippaga) = "RD"
                        Dim bSepa As Boolean = bRid AndAlso bGestRIDSEPA
                        If bSepa AndAlso (NTSCStr(!sc_iban).Trim = "" OrElse NTSCStr(!sc_mandato).Trim = "" OrElse IsDBNull(!sc_datmand)) Then
                            strLogIedf &= oApp.Tr(Me, 128230022698279402, "Scadenza del |" & Campo(!sc_datsca) & "| conto |" & NTSCStr(!sc_conto) & "| partita |" &
                                                  NTSCStr(!sc_annpar) & "/" & NTSCStr(!sc_alfpar) & "/" & NTSCStr(!sc_numpar) & "| non esportata: RID senza IBAN o mandato SEPA.") & vbCrLf
                        Else
                            If NTSCStr(!an_tipo) = "E" Then
                                strNote = strContoEffettiNote
                            Else
                                strNote = If(bRiportaDescrScadenSuNote, NTSCStr(!sc_descr), "")
                            End If
                            sw.WriteLine(Record(!an_tipo, !sc_conto, !an_descr1, !sc_datsca, !sc_importo, !sc_annpar, !sc_alfpar, !sc_numpar,
                                                !sc_datdoc, !sc_numdoc, !sc_tippaga, !sc_prov, strNote,
                                                If(bSepa, !sc_iban, ""), If(bSepa, !sc_mandato, ""), If(bSepa, !sc_datmand, ""),
                                                If(bRid AndAlso bEsportaNumCommessa AndAlso NTSCInt(!sc_commeca) <> 0, !sc_commeca, "")))
                        End If
                    End With
                    Progress("PROGRESS_STEP", i + 1)
                Next
            End Using
            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    Public Overridable Function CheckDittaFile() As Boolean
    End Function
    Public Overridable Function ImportaIncassiPagamenti(ByVal strDitta As String, ByRef ds As DataSet, ByVal bStampa As Boolean) As Boolean
    End Function
    Public Overridable Sub AggiornaOperatDopoStampa()
    End Sub
    Public Overridable Function SalvaDatiImportati(ByVal strDitta As String, ByRef ds As DataSet) As Boolean
    End Function
    Public Overridable Function ControllaDateCompEconomica(ByVal dr As DataRow) As Boolean
    End Function
    Public Overridable Function ControllaSeRigaConCADCCompilata(ByVal dr As DataRow) As Boolean
    End Function
    Public Overridable Function ControllaImportoFraCgCa(ByVal dr As DataRow) As Boolean
    End Function
    Public Overridable Function ControllaDateCompentenzaSeUgualiFraCgCa(ByVal dr As DataRow) As Boolean
    End Function
    Public Overridable Sub RitenutePag(ByVal nConto As Integer, ByVal strDesConto As String, ByVal nTipo As Integer, ByVal nRiga As Integer, ByVal dImporto As Decimal,
                                      ByVal strDarave As String, ByVal bNotaCred As Boolean, ByVal dr As DataRow, ByVal b1 As Boolean, ByVal b2 As Boolean,
                                      ByVal strDatreg As String, ByVal nNumreg As Integer, ByVal str As String)
    End Sub
    Public Overridable Sub IncassoIvaDiff(ByVal nConto As Integer, ByVal strDesConto As String, ByVal nRiga As Integer, ByVal dImporto As Decimal,
                                          ByVal strDarave As String, ByVal bNotaCred As Boolean, ByVal dr As DataRow, ByVal b1 As Boolean, ByVal o As Object)
    End Sub
    Public Overridable Sub CreaScadenzaFittizia(ByVal dr As DataRow)
    End Sub
End Class
