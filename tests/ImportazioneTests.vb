''' <summary>Import of collections and payments: FRMTXIEDF, the preview FRMTXICPG and the save.</summary>
<Collection("db")>
Public Class ImportazioneTests
    Private ReadOnly oApp As CLE__APP
    Private ReadOnly frm As FRMTXIEDF
    ''' <summary>
    ''' The import file sits in the company's working folder; the constructor puts its path in
    ''' edFileIncPag so that cmdFileIncPag_Click reads it.
    ''' </summary>
    Private ReadOnly strFile As String

    ''' <summary>
    ''' There are five records. Three should pass: a collection on 102, a payment on 880, and a down
    ''' payment on 55 with A in the ninth field. Two should fail, one on an unknown account and one
    ''' on an unknown open item.
    ''' </summary>
    Private Const RECORDS As String =
        "DEMO1;I;15/12/2026;11010001;14010001;610.00;10;2026;;102;01/12/2026;102;15/12/2026;Incasso fattura 102;0;0;0" & vbCrLf &
        "DEMO1;P;15/12/2026;21010001;14010001;3050.00;20;2026;;880;15/11/2026;880;15/12/2026;Pagamento fattura 880;0;0;0" & vbCrLf &
        "DEMO1;I;15/12/2026;11010002;14010001;1000.00;10;2026;A;55;05/12/2026;55;15/12/2026;Acconto documento 55;0;0;0" & vbCrLf &
        "DEMO1;I;15/12/2026;11019999;14010001;100.00;10;2026;;1;;;;Conto sconosciuto;0;0;0" & vbCrLf &
        "DEMO1;I;15/12/2026;11010001;14010001;50.00;10;2026;;999;;;;Partita sconosciuta;0;0;0" & vbCrLf

    Public Sub New()
        Reset()
        oApp = NuovaApp("DEMO1")
        frm = Apri(oApp)
        strFile = Path.Combine(oApp.AscDir, "RITCOGE.txt")
        frm.edFileIncPag.Text = strFile
    End Sub

    ''' <summary>
    ''' Writes the records, arms the answer for the preview and runs the import. The result tells
    ''' whether the preview opened at all, so a refused file gives False. An error raised inside the
    ''' answer is rethrown here, which makes the test fail.
    ''' </summary>
    Private Function Anteprima(ByVal strRecords As String, ByVal azione As Action(Of FRMTXICPG)) As Boolean
        File.WriteAllText(strFile, strRecords)
        Dim bAperta As Boolean = False
        Rispondi(Of FRMTXICPG)(Sub(f)
                                   bAperta = True
                                   azione(f)
                               End Sub)
        frm.cmdFileIncPag_Click(Nothing, Nothing)
        If ErroreRisposta IsNot Nothing Then Throw ErroreRisposta
        Return bAperta
    End Function

    <Fact>
    Public Sub ElaboraSalvaLeRegistrazioniBuoneEArchiviaIlFile()
        Dim vErrori() As String = Nothing, vSpezza() As String = Nothing
        Dim bStampa As Boolean = False
        frm.ckStpn.Checked = True
        Assert.True(Anteprima(RECORDS, Sub(f)
                                           ' Taking row 1 of each registration, sorted by number,
                                           ' gives one entry per record in file order.
                                           Dim rows = f.dsIcpg.Tables("PRINOT").Select("pn_riga = 1", "pn_numreg")
                                           vErrori = Array.ConvertAll(rows, Function(r) CStr(r("xx_errore")))
                                           vSpezza = Array.ConvertAll(rows, Function(r) CStr(r("xx_spezzascad")))
                                           ' Because ckStpn is ticked, the save is expected to
                                           ' open FRMCGSTPN as a modal window, so its answer is
                                           ' armed before Elabora.
                                           Rispondi(Of HostProgramForm)(Sub(p)
                                                                            bStampa = p.Name = "FRMCGSTPN"
                                                                            p.cmdConferma.PerformClick()
                                                                        End Sub)
                                           f.tlbElabora.PerformClick()
                                       End Sub))
        Assert.Equal({"", "", "", "errore - conto 11019999 inesistente", "errore - scadenza non rilevata"}, vErrori)
        ' Only the down payment on 55 is marked to split its due date.
        Assert.Equal({"N", "N", "S", "N", "N"}, vSpezza)
        ' The six printed rows are the three good records at two rows each; the two faulty records
        ' are not saved.
        Assert.Equal(6L, CLng(Valore("SELECT COUNT(*) FROM prinot WHERE codditt='DEMO1' AND pn_stampato='S'")))
        Assert.Equal("S", Valore("SELECT sc_saldato FROM scaden WHERE sc_numpar=102"))
        Assert.Equal("S", Valore("SELECT sc_saldato FROM scaden WHERE sc_numpar=880"))
        ' After the split on the 1000 down payment, 1440 is left open on item 55.
        Assert.Equal(1440D, CDec(Valore("SELECT sc_importo FROM scaden WHERE sc_numpar=55 AND sc_saldato='N'")))
        Assert.Equal(3050D, CDec(Valore("SELECT sa_dare FROM saldi WHERE sa_conto=21010001 AND sa_anno=2026")))
        ' The two good collections give 610 + 1000 = 1610; the 100 and 50 of the faulty records
        ' would have changed this total.
        Assert.Equal(1610D, CDec(Valore("SELECT sa_dare FROM saldi WHERE sa_conto=14010001")))
        Assert.True(bStampa)
        ' The processed file leaves its place and reappears under a name starting with RITCOGE2.
        Assert.False(File.Exists(strFile))
        Assert.Single(Directory.GetFiles(oApp.AscDir, "RITCOGE2*.txt"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub FileDiAltraDittaVieneRifiutato()
        ' The extra record carries another company code, so the whole file is refused before the
        ' preview opens.
        Assert.False(Anteprima(RECORDS & "DF99;I;15/12/2026;11010001;14010001;1.00;10;2026;;102;;;;x;0;0;0", Sub(f) f.Close()))
        Assert.Contains("codice ditta diverso", Log(oApp))
        frm.Close()
    End Sub

    <Fact>
    Public Sub CancellaTogliendoLaRegistrazioneEdEsciChiedeConferma()
        Dim nRighe As Integer = 0
        Anteprima(RECORDS, Sub(f)
                               ' Each registration has two rows, so row 6 is the first row of
                               ' registration 4, the unknown-account record; deleting it also
                               ' removes its balance rows.
                               f.grPngr.CurrentCell = f.grPngr.Rows(6).Cells(0)
                               f.tlbCancella.PerformClick()
                               nRighe = f.dsIcpg.Tables("PRINOT").Rows.Count
                               Assert.Empty(f.dsIcpg.Tables("SALDI").Select("rx_numreg = 4"))
                               f.tlbEsci.PerformClick()
                           End Sub)
        ' Ten rows from five records, minus the two of the deleted one, leave 8.
        Assert.Equal(8, nRighe)
        ' Exit asks whether to cancel the processing (logged, since the run is in batch);
        ' cancelling leaves the file in place and saves nothing.
        Assert.Contains("annullare la seguente elaborazione", Log(oApp))
        Assert.True(File.Exists(strFile))
        Assert.Equal(0L, CLng(Valore("SELECT COUNT(*) FROM prinot")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub PulsantiDellaRigaAFuocoAllAperturaEDopoUnaRigaModificata()
        Dim vScadenza As New List(Of Boolean)
        ' A sixth record adds a second unknown item, on row 10.
        Anteprima(RECORDS & "DEMO1;I;15/12/2026;11010001;14010001;60.00;10;2026;;998;;;;Partita sconosciuta;0;0;0", Sub(f)
                      vScadenza.Add(f.tlbScaden.Enabled)
                      ' Row 8 is the first row of the fifth record, whose item is unknown. The
                      ' due-date button turns on there and off after it is used, then turns on
                      ' again on row 10.
                      Riga(f, 8)
                      vScadenza.Add(f.tlbScaden.Enabled)
                      f.tlbScaden.PerformClick()
                      vScadenza.Add(f.tlbScaden.Enabled)
                      Riga(f, 10)
                      ' DoEvents runs the queued events, so the button state is read after the row
                      ' change has been handled.
                      Application.DoEvents()
                      vScadenza.Add(f.tlbScaden.Enabled)
                      f.Close()
                  End Sub)
        Assert.Equal({False, True, False, True}, vScadenza)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DateDiCompetenzaColorateEControllate()
        Dim vColori As New List(Of Integer)
        Anteprima("DEMO1;P;15/12/2026;21010002;14010001;200.00;20;2026;;12;;;;Parcella;0;0;0", Sub(f)
                      Dim dr As DataRow = f.dsIcpg.Tables("PRINOT").Rows(0)
                      ' The first colour is read on opening, before any check has run.
                      vColori.Add(CInt(dr("backcolor_pn_datini")))
                      f.tlbElabora.PerformClick()
                      ' A start after the end stays orange and makes Elabora log the wrong dates;
                      ' moving the end past the start turns the cell green.
                      dr("pn_datini") = #1/1/2027#
                      dr("pn_datfin") = #12/31/2026#
                      f.AssegnaColoriGriglia(dr)
                      vColori.Add(CInt(dr("backcolor_pn_datini")))
                      dr("pn_datfin") = #12/31/2027#
                      f.AssegnaColoriGriglia(dr)
                      vColori.Add(CInt(dr("backcolor_pn_datini")))
                      f.Close()
                  End Sub)
        Assert.Equal({Color.Orange.ToArgb, Color.Orange.ToArgb, Color.Green.ToArgb}, vColori)
        Assert.Contains("date di competenza economica non corrette", Log(oApp))
        frm.Close()
    End Sub

    <Fact>
    Public Sub SalvataggioTuttoONiente()
        ' Calls the entity directly, without the preview, to test the save on its own.
        File.WriteAllText(strFile, RECORDS)
        Dim oCle As CLETXIEDF = frm.oCleIedf
        oCle.strFileName = strFile
        Dim ds As DataSet = Nothing
        Assert.True(oCle.ImportaIncassiPagamenti("DEMO1", ds, False))
        ' Blanking the account of one row makes the whole save fail.
        ds.Tables("PRINOT").Rows(3)("pn_conto") = DBNull.Value
        Assert.False(oCle.SalvaDatiImportati("DEMO1", ds))
        ' Nothing is written: no registration, and no item marked paid apart from item 90, which
        ' the query leaves out.
        Assert.Equal(0L, CLng(Valore("SELECT COUNT(*) FROM prinot")))
        Assert.Equal(0L, CLng(Valore("SELECT COUNT(*) FROM scaden WHERE sc_saldato='S' AND sc_numpar <> 90")))
        frm.Close()
    End Sub
End Class
