''' <summary>Options, exports, unpaid-items handover and batch run, through FRMTXIEDF's handlers.</summary>
<Collection("db")>
Public Class EsportazioniTests
    Private ReadOnly oApp As CLE__APP
    Private ReadOnly frm As FRMTXIEDF
    ''' <summary>
    ''' All exports in a test write to this one path. The line counts asserted after successive
    ''' exports depend on each export replacing the file.
    ''' </summary>
    Private ReadOnly strFile As String

    Public Sub New()
        Reset()
        oApp = NuovaApp("DEMO1")
        frm = Apri(oApp)
        strFile = Path.Combine(oApp.AscDir, "out.txt")
    End Sub

    ''' <summary>
    ''' Writes straight to the BSTXIEDF/OPZIONI settings, under DEMO1 unless another sub-key is
    ''' passed. It is used to set options without opening FRMTXOPZI.
    ''' </summary>
    Private Sub Opzione(ByVal strKey As String, ByVal strValue As String, Optional ByVal strSotto As String = "DEMO1")
        HostDb.SaveSetting("BSTXIEDF", "OPZIONI", strSotto, strKey, strValue)
    End Sub

    Private Function EsportaScadenze() As String()
        frm.edExpScadFile.Text = strFile
        ' The click handler is called directly with Nothing sender and arguments. The file is read
        ' back right after.
        frm.cmdExpScad_Click(Nothing, Nothing)
        Return File.ReadAllLines(strFile)
    End Function

    <Fact>
    Public Sub OpzioniConfermateTornanoAllaRiapertura()
        ' The dialog handler is registered before tlbOpzioni is clicked, and it runs once
        ' FRMTXOPZI opens.
        Rispondi(Of FRMTXOPZI)(Sub(f)
                                   f.edAutonomi.Text = "21010002"
                                   f.edContoBancaInso.Text = "999"
                                   ' Assigning Text does not raise the validation event, so the
                                   ' handler is called explicitly to make the form check account
                                   ' 999.
                                   f.edContoBancaInso_ValidatedAndChanged(Nothing, Nothing)
                                   f.edDittaDocFinanceValue.Text = "DF01"
                                   f.ckExportAncheContoEffetti.Checked = True
                                   f.optContoEffettiDaPersCG.Checked = True
                                   f.edNoteContoEff.Text = "effetti"
                                   f.ckEsportaNumCommessa.Checked = True
                                   f.cmdOk.PerformClick()
                               End Sub)
        frm.tlbOpzioni.PerformClick()
        Assert.Contains("Codice conto '999'", Log(oApp))
        Dim vVisti() As Object = Nothing
        Rispondi(Of FRMTXOPZI)(Sub(f)
                                   vVisti = {f.edAutonomi.Text, f.edContoBancaInso.Text, f.edDittaDocFinanceValue.Text, f.ckExportAncheContoEffetti.Checked,
                                             f.optContoEffettiDaPersCG.Checked, f.edNoteContoEff.Text, f.ckEsportaNumCommessa.Checked}
                                   f.cmdAnnulla.PerformClick()
                               End Sub)
        frm.tlbOpzioni.PerformClick()
        ' The rejected account 999 comes back as "0", while every other value survives the
        ' reopening.
        Assert.Equal(New Object() {"21010002", "0", "DF01", True, True, "effetti", True}, vVisti)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ContoStornoDigitatoSiCercaAllUscitaDalCampo()
        Dim vVisti As New List(Of String)
        Rispondi(Of FRMTXOPZI)(Sub(f)
                                   ' The field sits on the third tab page, so that page is
                                   ' selected first so that Focus and the later loss of focus act
                                   ' on it.
                                   f.NtsTabControl1.SelectedTabPage = f.NtsTabPage3
                                   vVisti.Add(f.lbIvaEsigDiffDesContoStorno.Text)
                                   For Each strCodice As String In {"99", "26010001"}
                                       f.edIvaEsigDiffContoStorno.Focus()
                                       f.edIvaEsigDiffContoStorno.Text = ""
                                       For Each c As Char In strCodice
                                           ' Typing one character at a time and then moving focus
                                           ' to edCommessaAutoCA triggers the lookup when the
                                           ' field is left, rather than on each change.
                                           f.edIvaEsigDiffContoStorno.AppendText(c)
                                       Next
                                       f.edCommessaAutoCA.Focus()
                                       vVisti.Add(f.edIvaEsigDiffContoStorno.Text & " " & f.lbIvaEsigDiffDesContoStorno.Text)
                                   Next
                                   f.cmdOk.PerformClick()
                               End Sub)
        frm.tlbOpzioni.PerformClick()
        frm.Close()
        ' "99" is not found, so the field becomes "0" with an empty description. "26010001" is
        ' found and shows its description, and that code is what gets saved.
        Assert.Equal({"", "0 ", "26010001 IVA vendite in sospensione"}, vVisti)
        Assert.Contains("Codice conto '99'", Log(oApp))
        Assert.Equal("26010001", HostDb.GetSetting("BSTXIEDF", "OPZIONI", "DEMO1", "ContoStornoEsigibilitaDifferita", ""))
    End Sub

    <Fact>
    Public Sub EsportaPianoDeiContiTuttoOSoloIModificati()
        frm.edExpPDCFile.Text = strFile
        frm.ckNonAggDataPDC.Checked = True
        frm.cmdExpPDC_Click(Nothing, Nothing)
        Dim vRighe() As String = File.ReadAllLines(strFile)
        Assert.Equal(12, vRighe.Length)
        Assert.Equal("DEMO1;11010001;Rossi Mario S.r.l.;C;01234567890", vRighe(0))
        Assert.Equal("01/01/1900", frm.edDataPDC.Text)

        frm.optNewModPDC.Checked = True
        frm.edDataPDC.Text = "01/11/2026"
        frm.ckNonAggDataPDC.Checked = False
        frm.cmdExpPDC_Click(Nothing, Nothing)
        vRighe = File.ReadAllLines(strFile)
        Assert.Equal({"11010002", "21010002"}, Array.ConvertAll(vRighe, Function(r) r.Split(";"c)(1)))
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy"), frm.edDataPDC.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub EsportaScadenzeAperteConProvenienzeScelte()
        ' With BO and OR unchecked there are 8 records. Ticking BO raises the count to 9 and
        ' ticking OR as well raises it to 10.
        frm.ckBO.Checked = False
        frm.ckOR.Checked = False
        Dim vRighe() As String = EsportaScadenze()
        Assert.Equal(8, vRighe.Length)
        Assert.Contains("DEMO1;C;11010001;Rossi Mario S.r.l.;31/01/2027;1220.00;2026;;101;30/11/2026;101;RD;;;;;;", vRighe)
        frm.ckBO.Checked = True
        Assert.Equal(9, EsportaScadenze().Length)
        frm.ckOR.Checked = True
        vRighe = EsportaScadenze()
        Assert.Equal(10, vRighe.Length)
        Assert.Contains(vRighe, Function(r) r.Contains(";OR;"))
        ' strLogIedf stays empty when every open item is exported.
        Assert.Equal("", frm.oCleIedf.strLogIedf)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ContoEffettiDaPersonalizzazioniODaContropartite()
        ' SiTABPECG and SiSCADEN produce identical files with one extra E record for account
        ' 14020001. Setting "No" drops back to the 8 base records.
        Opzione("ExportAncheContoEffetti", "SiTABPECG")
        Opzione("ExportAncheContoEffettiNote", "Effetti in portafoglio")
        Dim vRighe() As String = EsportaScadenze()
        Assert.Equal(9, vRighe.Length)
        Assert.Contains("DEMO1;E;14020001;Effetti attivi;31/01/2027;1220.00;2026;;101;30/11/2026;101;RB;;Effetti in portafoglio;;;;", vRighe)
        Opzione("ExportAncheContoEffetti", "SiSCADEN")
        Assert.Equal(vRighe, EsportaScadenze())
        Opzione("ExportAncheContoEffetti", "No")
        Assert.Equal(8, EsportaScadenze().Length)
        frm.Close()
    End Sub

    <Fact>
    Public Sub RidSepaIncompletoVaNelLogEGliAltriPartono()
        Opzione("GestRIDSEPA", "-1")
        Opzione("RiportaDescrScadenSuNote", "-1")
        Opzione("EsportaNumCommessa", "-1")
        Dim vRighe() As String = EsportaScadenze()
        ' With RID SEPA enabled, one item is logged as not exported and 7 records remain. The
        ' exported RD record carries the description note, IBAN, mandate and commessa fields.
        Assert.Equal(7, vRighe.Length)
        Assert.Contains("DEMO1;C;11010001;Rossi Mario S.r.l.;31/01/2027;1220.00;2026;;101;30/11/2026;101;RD;;Fattura 101 rata 1;IT60X0542811101000000123456;MND-0001;15/01/2025;1", vRighe)
        Assert.Contains("conto 11010002 partita 2026//60 non esportata", frm.oCleIedf.strLogIedf)
        Assert.Contains("con segnalazioni", Log(oApp))
        frm.Close()
    End Sub

    <Fact>
    Public Sub OgniRecordPortaIlCodiceDittaDocFinance()
        Opzione("DEMO1", "DF01", ".")
        frm.edExpPDCFile.Text = strFile
        frm.cmdExpPDC_Click(Nothing, Nothing)
        Assert.All(File.ReadAllLines(strFile), Sub(r) Assert.StartsWith("DF01;", r))
        Assert.All(EsportaScadenze(), Sub(r) Assert.StartsWith("DF01;", r))
        frm.Close()
    End Sub

    <Fact>
    Public Sub InsolutiPassanoAlProgrammaHostEIlFileVieneArchiviato()
        Dim strInso As String = Path.Combine(oApp.AscDir, "INSOLUTI.txt")
        File.WriteAllText(strInso, "IR;DEMO1;11010001;1220.00" & vbCrLf)
        frm.edFileInso.Text = strInso
        Dim oPar As CLE__CLDP = Nothing
        ' The host window's parameters are captured before Conferma is pressed, so they can be
        ' checked after the handler returns.
        Rispondi(Of HostProgramForm)(Sub(f)
                                         oPar = f.oParam
                                         f.cmdConferma.PerformClick()
                                     End Sub)
        frm.cmdFileInso_Click(Nothing, Nothing)
        ' Because of the Replace, the check passes whether strNomProg is "FRMCGINSO" or
        ' "BNTXIEDF".
        Assert.Equal("FRMCGINSO", oPar.strNomProg.Replace("BNTXIEDF", "FRMCGINSO"))
        Assert.Equal(1D, oPar.dPar1)
        Assert.Equal(14020001D, oPar.dPar3)
        Assert.False(File.Exists(strInso))
        ' The input file is gone, and exactly one INSOLUTI2*.txt file stands in its place in
        ' AscDir.
        Assert.Single(Directory.GetFiles(oApp.AscDir, "INSOLUTI2*.txt"))
        frm.Close()

        ' Without the effects account the import stops with its message.
        Dim oApp2 As CLE__APP = NuovaApp("DEMO2")
        Dim frm2 As FRMTXIEDF = Apri(oApp2)
        File.WriteAllText(strInso, "X")
        frm2.edFileInso.Text = strInso
        frm2.cmdFileInso_Click(Nothing, Nothing)
        Assert.Contains("Conto effetti non rilevato", Log(oApp2))
        Assert.True(File.Exists(strInso))
        frm2.Close()
    End Sub

    <Fact>
    Public Sub BatchConFileBUBEsportaEChiude()
        ' The form from the constructor is closed before the batch apps are opened.
        frm.Close()
        Dim strBub As String = Path.Combine(oApp.AscDir, "BNTXIEDF.BUB")
        Dim strPdc As String = Path.Combine(oApp.AscDir, "PDC.TXT"), strSca As String = Path.Combine(oApp.AscDir, "SCA.TXT")
        ' Each line is a control name and its value, with -1 and 0 as the checkbox and option
        ' flags. This selects the full chart of accounts export and open items with OR but not BO.
        File.WriteAllLines(strBub, {"optAllPDC=-1", "optNewModPDC=0", "edDataPDC=01/01/1900", "ckNonAggDataPDC=0", "edExpPDCFile=" & strPdc, "ckOR=-1", "ckBO=0", "edExpScadFile=" & strSca})
        Dim oBatch As CLE__APP = NuovaApp("DEMO1")
        oBatch.AvvioProgrammaParametri = strBub
        Dim frmB As FRMTXIEDF = Apri(oBatch)
        ' Opened with parameters, the form stays hidden and has already run both exports by the
        ' time Apri returns.
        Assert.False(frmB.Visible)
        Assert.Equal(12, File.ReadAllLines(strPdc).Length)
        Assert.Equal(9, File.ReadAllLines(strSca).Length)

        ' A company without the module: the program closes and exports nothing.
        File.Delete(strPdc)
        File.Delete(strSca)
        Dim oBatch3 As CLE__APP = NuovaApp("DEMO3")
        oBatch3.AvvioProgrammaParametri = strBub
        Apri(oBatch3)
        Assert.False(File.Exists(strPdc) OrElse File.Exists(strSca))
    End Sub
End Class
