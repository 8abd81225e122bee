''' <summary>Withholding, deferred VAT and placeholder due dates: FRMTXICPG, its pickers and the entity.</summary>
<Collection("db")>
Public Class RitenuteIvaDiffTests
    Private ReadOnly oApp As CLE__APP
    Private ReadOnly frm As FRMTXIEDF
    ' Invoice 15 with withholding, fee note 16 (no due date), deferred-VAT invoice 120 (found) and 121
    ' (no document number), a payment with no due date.
    Private ReadOnly vRecord() As String = {
        "DEMO1;P;15/12/2026;21010003;14010001;1020.00;20;2026;;15;20/11/2026;15;;Fattura 15;0;0;0",
        "DEMO1;P;15/12/2026;21010003;14010001;400.00;20;2026;;16;02/12/2026;16;;Notula 16;0;0;0",
        "DEMO1;I;15/12/2026;11010003;14010001;1220.00;40;2026;;120;25/11/2026;120;;Fattura 120;0;0;0",
        "DEMO1;I;15/12/2026;11010003;14010001;610.00;40;2026;;121;;;;Fattura 121;0;0;0",
        "DEMO1;P;15/12/2026;21010001;14010001;100.00;20;2026;;881;;881;;Senza scadenza;0;0;0",
        "DEMO1;P;15/12/2026;21010001;14010001;3050.00;20;2026;;880;;880;;Fattura 880;0;0;0",
        "DEMO1;I;15/12/2026;11010003;14010001;610.00;10;2026;;121;;121;;Incasso ordinario;0;0;0"}

    Public Sub New()
        Reset()
        oApp = NuovaApp("DEMO1")
        frm = Apri(oApp)
        frm.edFileIncPag.Text = Path.Combine(oApp.AscDir, "RITCOGE.txt")
    End Sub

    ''' <summary>
    ''' Writes only the records picked by index to the file named in the form, so each test chooses
    ''' its own mix.
    ''' </summary>
    Private Sub Records(ParamArray vIndici() As Integer)
        File.WriteAllLines(frm.edFileIncPag.Text, Array.ConvertAll(vIndici, Function(i) vRecord(i)))
    End Sub

    <Fact>
    Public Sub SelezioneNotulaAgganciaLaRitenutaEdElaboraProcede()
        Dim nAperte As Integer = 0, dProposta As Decimal = 0
        ' Invoice 15 alone, on account 21010003, is flagged for withholding.
        Records(0)
        Anteprima(frm, Sub(f)
                           ' The first Elabora stops and logs that rows have no withholding
                           ' attached; the second one runs after the fee note has been picked.
                           f.tlbElabora.PerformClick()
                           Riga(f, 0)
                           ' Both answers are armed before the button: the fee-note list opens
                           ' first, and the withholding window follows once OK is pressed.
                           Rispondi(Of FRMTXHPRF)(Sub(h)
                                                      nAperte = h.dtFatt.Rows.Count
                                                      h.cmdOk.PerformClick()
                                                  End Sub)
                           Rispondi(Of FRMTXPEFT)(Sub(p)
                                                      ' The proposed 200 is replaced by 150, and the saved
                                                      ' data follow the edited value.
                                                      dProposta = CDec(p.dtRite.Rows(0)("rt_importo"))
                                                      p.dtRite.Rows(0)("rt_importo") = 150D
                                                      p.cmdOk.PerformClick()
                                                  End Sub)
                           f.tlbSelezNotula.PerformClick()
                           f.tlbElabora.PerformClick()
                       End Sub)
        Assert.Contains("non hanno agganciata una ritenuta", Log(oApp))
        Assert.Equal(2, nAperte)
        Assert.Equal(200D, dProposta)
        Assert.Equal(1, CInt(Valore("SELECT rtp_progr FROM pagcomp WHERE rtp_numreg=1 AND rtp_riga=1")))
        Assert.Equal(150D, CDec(Valore("SELECT rt_importo FROM ritenut WHERE rt_progr=1")))
        ' 1020 paid plus 150 withheld gives 1170.
        Assert.Equal(1170D, CDec(Valore("SELECT ri_pagato FROM ritenute WHERE ri_progr=1")))
        Assert.Equal(150D, CDec(Valore("SELECT pn_avere FROM prinot WHERE pn_conto=25010001")))
        Assert.Equal("S", Valore("SELECT sc_saldato FROM scaden WHERE sc_numpar=15"))
    End Sub

    <Fact>
    Public Sub SelezioneFatturaIvaDifferitaCollegaLIncassoERendeEsigibileLIva()
        Dim vColori As New List(Of Integer)
        ' Row 2 is the first row of invoice 121, which has no document number, so it carries the
        ' manual-selection message and a tomato cell.
        Records(2, 3)
        Anteprima(frm, Sub(f)
                           Dim dr As DataRow = Riga(f, 2)
                           Assert.Equal(oApp.Tr(Nothing, 0, f.ocleIcpg.strSellIvaDiffMan), dr("xx_errore"))
                           vColori.Add(CInt(dr("backcolor_pn_iednumregr")))
                           Rispondi(Of FRMTXHPRF)(Sub(h)
                                                      ' The picker offers one invoice only, 121.
                                                      Assert.Equal(121, CInt(h.dtFatt.Rows.Cast(Of DataRow).Single()("xx_numdoc")))
                                                      h.cmdOk.PerformClick()
                                                  End Sub)
                           f.tlbSelezFattIvaEsigDiff.PerformClick()
                           vColori.Add(CInt(dr("backcolor_pn_iednumregr")))
                           f.tlbElabora.PerformClick()
                       End Sub)
        Assert.Equal({Color.Tomato.ToArgb, -1}, vColori.ToArray)
        ' After the pick, registration 2 is linked to registration 47.
        Assert.Equal(47, CInt(Valore("SELECT pn_iednumregr FROM prinot WHERE pn_numreg=2 AND pn_riga=1")))
        ' The two collections give 1220 + 610 = 1830 of deferred VAT collected.
        Assert.Equal(1830D, CDec(Valore("SELECT SUM(id_incassato) FROM ivadiff")))
        Assert.Equal(330D, CDec(Valore("SELECT SUM(pn_avere) FROM prinot WHERE pn_conto=26010002 AND pn_causale=40")))
    End Sub

    <Fact>
    Public Sub ScadenzaFittiziaTogliLErroreEVieneScrittaSaldata()
        ' Payment 881 has no due date, so it gets the due-date error.
        Records(4)
        Anteprima(frm, Sub(f)
                           Dim dr As DataRow = Riga(f, 0)
                           Assert.Equal(CLETXIEDF.ERR_SCADENZA, dr("xx_errore"))
                           f.tlbScaden.PerformClick()
                           Assert.Equal("S", dr("xx_creascadenza"))
                           f.tlbElabora.PerformClick()
                       End Sub)
        Dim drScad As DataRow = HostDb.Query("SELECT sc_conto, sc_datsca, sc_importo, sc_saldato FROM scaden WHERE sc_numpar=881").Rows(0)
        ' The created due date takes the record's account, its date, and its amount of 100, and is
        ' stored already paid.
        Assert.Equal(New Object() {21010001, #12/15/2026#, 100D, "S"}, drScad.ItemArray)
    End Sub

    <Fact>
    Public Sub IFlagDipendonoDalContoDallaNotulaEDallaCausale()
        ' The records used are invoice 15, fee note 16, invoice 120, payment 880 and the ordinary
        ' collection on 121.
        Records(0, 1, 2, 5, 6)
        Dim oCle As CLETXIEDF = frm.oCleIedf
        oCle.strFileName = frm.edFileIncPag.Text
        Dim ds As DataSet = Nothing
        Assert.True(oCle.ImportaIncassiPagamenti("DEMO1", ds, False))
        Dim vRighe() As DataRow = ds.Tables("PRINOT").Select("pn_riga = 1", "pn_numreg")
        ' The withholding flag follows account 21010003, so only 15 and 16 have it.
        Assert.Equal({"S", "S", " ", " ", " "}, vRighe.Select(Function(r) CStr(r("xx_flagritenuta"))))
        ' Only 16 has the fee-note flag, and only 16 gets the due-date error.
        Assert.Equal({" ", "S", " ", " ", " "}, vRighe.Select(Function(r) CStr(r("xx_flagnotula"))))
        ' 120 and the ordinary 121 share an account, but only 120, with causale 40, is flagged for
        ' deferred VAT and linked to registration 44.
        Assert.Equal({" ", " ", "S", " ", " "}, vRighe.Select(Function(r) CStr(r("xx_ivadifferita"))))
        Assert.Equal({0, 0, 44, 0, 0}, vRighe.Select(Function(r) CInt(r("pn_iednumregr"))))
        Assert.Equal({"", CLETXIEDF.ERR_SCADENZA, "", "", ""}, vRighe.Select(Function(r) CStr(r("xx_errore"))))
        ' There is one PAGCOMP row for each record flagged for withholding, and neither has a
        ' withholding attached yet.
        Assert.Equal({0, 0}, ds.Tables("PAGCOMP").Rows.Cast(Of DataRow).Select(Function(r) CInt(r("rtp_progr"))))
    End Sub

    <Fact>
    Public Sub AnnullaNeiSelettoriLasciaLaRigaComEra()
        Dim vStato As New List(Of Object)
        Records(0, 3)
        Anteprima(frm, Sub(f)
                           Riga(f, 0)
                           ' Cancelling the fee-note picker leaves progr 0 and no withholding row.
                           Rispondi(Of FRMTXHPRF)(Sub(h) h.cmdAnnulla.PerformClick())
                           f.tlbSelezNotula.PerformClick()
                           vStato.Add(f.dsIcpg.Tables("PAGCOMP").Rows(0)("rtp_progr"))
                           vStato.Add(f.dsIcpg.Tables("RITENUT").Rows.Count)
                           Rispondi(Of FRMTXHPRF)(Sub(h) h.cmdOk.PerformClick())
                           ' OK in the picker followed by cancel in the withholding window keeps
                           ' the row with the proposed 200 and drops the edited 1.
                           Rispondi(Of FRMTXPEFT)(Sub(p)
                                                      p.dtRite.Rows(0)("rt_importo") = 1D
                                                      p.cmdAnnulla.PerformClick()
                                                  End Sub)
                           f.tlbSelezNotula.PerformClick()
                           vStato.Add(f.dsIcpg.Tables("RITENUT").Rows(0)("rt_importo"))
                           ' Row 2 is invoice 121; cancelling its picker keeps link 0 and the
                           ' manual-selection message.
                           Dim dr As DataRow = Riga(f, 2)
                           Rispondi(Of FRMTXHPRF)(Sub(h) h.cmdAnnulla.PerformClick())
                           f.tlbSelezFattIvaEsigDiff.PerformClick()
                           vStato.Add(dr("pn_iednumregr"))
                           vStato.Add(dr("xx_errore"))
                           f.Close()
                       End Sub)
        Assert.Equal(New Object() {0, 0, 200D, 0, frm.oCleIedf.strSellIvaDiffMan}, vStato.ToArray)
    End Sub
End Class
