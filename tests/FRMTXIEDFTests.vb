''' <summary>The main window's own commands, through FRMTXIEDF as the host opens it.</summary>
<Collection("db")>
Public Class FRMTXIEDFTests
    ''' <summary>
    ''' Reset reloads the demo database and empties the shared working folder, so each test starts
    ''' from the same data, with no settings or files left by an earlier test.
    ''' </summary>
    Public Sub New()
        Reset()
    End Sub

    <Fact>
    Public Sub SchedulazioneScriveIlFileBUBSoloPerAmministratori()
        ' NuovaApp's default user is the administrator; the second half of the test uses another
        ' user to reach the refusal.
        Dim oApp As CLE__APP = NuovaApp("DEMO1")
        Dim frm As FRMTXIEDF = Apri(oApp)
        frm.edExpPDCFile.Text = "/tmp/pdc.txt"
        frm.ckBO.Checked = True
        ' The answer is armed before the click because Rispondi's timer finds the scheduling
        ' window only while it is open and modal. Unticking the deadlines export keeps
        ' edExpScadFile out of the BUB file, as the last assertion checks.
        Rispondi(Of FRMTXSCHE)(Sub(f)
                                   f.ckExportSCA.Checked = False
                                   f.cmdConferma.PerformClick()
                               End Sub)
        frm.tlbGeneraBUB.PerformClick()
        frm.Close()
        Dim strBub As String = File.ReadAllText(Path.Combine(oApp.AscDir, "BNTXIEDF.BUB"))
        Assert.Contains("edExpPDCFile=/tmp/pdc.txt", strBub)
        Assert.Contains("optAllPDC=-1", strBub)
        Assert.DoesNotContain("edExpScadFile", strBub)

        ' The first half's file is deleted so that the later existence check proves the second
        ' user's click wrote nothing.
        File.Delete(Path.Combine(oApp.AscDir, "BNTXIEDF.BUB"))
        Dim oUser As CLE__APP = NuovaApp("DEMO1", "mario")
        frm = Apri(oUser)
        frm.tlbGeneraBUB.PerformClick()
        frm.Close()
        Assert.False(File.Exists(Path.Combine(oUser.AscDir, "BNTXIEDF.BUB")))
        ' NuovaApp runs in batch, so the refusal is read from the error log rather than from a
        ' window.
        Assert.Contains("solo ad utenti amministratori", Log(oUser))
    End Sub

    <Fact>
    Public Sub PercorsiEFlagRestanoFraLeSessioni()
        ' Each Apri builds a new CLE__APP, so the values seen after reopening can only come from
        ' what closing saved.
        Dim frm As FRMTXIEDF = Apri(NuovaApp("DEMO1"))
        frm.edFileIncPag.Text = "/tmp/RITCOGE.txt"
        frm.edExpScadFile.Text = "/tmp/sca.txt"
        frm.ckOR.Checked = True
        frm.ckStpnInso.Checked = True
        frm.Close()
        frm = Apri(NuovaApp("DEMO1"))
        Assert.Equal("/tmp/RITCOGE.txt", frm.edFileIncPag.Text)
        Assert.Equal("/tmp/sca.txt", frm.edExpScadFile.Text)
        ' Fields and flags the test never touched keep their defaults, so restoring does not carry
        ' values from one field to another.
        Assert.Equal("", frm.edFileInso.Text)
        Assert.True(frm.ckOR.Checked)
        Assert.False(frm.ckBO.Checked)
        Assert.True(frm.ckStpnInso.Checked)
        Assert.False(frm.ckStpn.Checked)
        frm.Close()
    End Sub

    <Fact>
    Public Sub CambioDittaPassaAllAltraDittaAbilitata()
        Dim oApp As CLE__APP = NuovaApp("DEMO1")
        ' With batch off, the company list waits for the answer given through Rispondi instead of
        ' taking its default.
        oApp.Batch = False
        Dim frm As FRMTXIEDF = Apri(oApp)
        Assert.EndsWith("[DEMO1]", frm.Text)
        Assert.True(frm.tlbCambioDitta.Visible)
        Rispondi(Of Form)(Sub(f)
                              Dim lb As ListBox = CType(f.Controls("lbDitte"), ListBox)
                              ' The list shows two companies, and index 1 selects DEMO2.
                              Assert.Equal(2, lb.Items.Count)
                              lb.SelectedIndex = 1
                              f.DialogResult = DialogResult.OK
                          End Sub)
        frm.tlbCambioDitta.PerformClick()
        Assert.Equal("DEMO2", frm.DittaCorrente)
        Assert.Equal("DEMO2", frm.oCleIedf.strDittaCorrente)
        ' The entity reads the new company's data and options: double-entry analytic, no RID, no deferred VAT.
        Assert.Equal({False, True, False, -1, 0}, {frm.oCleIedf.bCa, frm.oCleIedf.bCa2, frm.oCleIedf.bGestRID, frm.oCleIedf.nIvaDiff, frm.oCleIedf.nContoAutonomi})
        Assert.EndsWith("[DEMO2]", frm.Text)
        frm.Close()

        ' A company without the module is refused and the program closes.
        Dim oApp3 As CLE__APP = NuovaApp("DEMO3")
        frm = Apri(oApp3)
        ' Opening is refused, so the returned form is either disposed or never shown.
        Assert.True(frm.IsDisposed OrElse Not frm.Visible)
        Assert.Contains("non è abilitata", Log(oApp3))
    End Sub
End Class
