''' <summary>Analytic accounting of the imported lines, through FRMTXICPG and the entity.</summary>
<Collection("db")>
Public Class AnaliticaTests
    Private ReadOnly oApp As CLE__APP
    Private ReadOnly frm As FRMTXIEDF
    ''' <summary>
    ''' Two DEMO2 records with the same date and the same second account (14010001), for 500.00 and
    ''' 300.00. They are joined with vbCrLf and written as the import file in the constructor.
    ''' </summary>
    Private Const RECORDS As String =
        "DEMO2;P;15/12/2026;61010001;14010001;500.00;10;2026;;5;;;;Canone;0;0;0" & vbCrLf &
        "DEMO2;P;15/12/2026;62010001;14010001;300.00;10;2026;;6;;;;Consulenza;0;0;0" & vbCrLf

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from Reset, the flag update,
    ''' a fresh app and form, and a newly written file.
    ''' </summary>
    Public Sub New()
        Reset()
        ' The update runs before NuovaApp and Apri, so both work against the DEMO2 row with
        ' dt_gestca already set to 'S'.
        HostDb.Query("UPDATE tabditt SET dt_gestca='S' WHERE codditt='DEMO2'")
        oApp = NuovaApp("DEMO2")
        frm = Apri(oApp)
        ' The path is set on the form's field first, and then the records are written to that same
        ' path, replacing any earlier file.
        frm.edFileIncPag.Text = Path.Combine(oApp.AscDir, "RITCOGE.txt")
        File.WriteAllText(frm.edFileIncPag.Text, RECORDS)
    End Sub

    <Fact>
    Public Sub DettaglioDaRipartizioneOCompilatoNellaFinestraHost()
        Dim vImporti() As Object = Nothing
        Anteprima(frm, Sub(f)
                      vImporti = Array.ConvertAll(f.dsIcpg.Tables("PRIANA2FULL").Select(), Function(r) r("pa2_importo"))
                      Assert.Empty(f.dsIcpg.Tables("PRIANAFULL").Rows)
                      f.tlbElabora.PerformClick()
                      ' The detail typed in the host window's new row: dropped by Annulla, brought back by Conferma.
                      For Each bConferma As Boolean In {False, True}
                          Riga(f, 2)
                          Rispondi(Of HostProgramForm)(Sub(p)
                                                           ' Each pair is a column name and a value.
                                                           ' BeginEdit(True) selects the cell text, the editing
                                                           ' control's text is replaced, and EndEdit commits it
                                                           ' to row 0.
                                                           For Each v() As String In {({"pa2_codcena", "300"}), ({"pa2_importo", "300"})}
                                                               p.grDati.CurrentCell = p.grDati.Rows(0).Cells(v(0))
                                                               p.grDati.BeginEdit(True)
                                                               p.grDati.EditingControl.Text = v(1)
                                                               p.grDati.EndEdit()
                                                           Next
                                                           If bConferma Then p.cmdConferma.PerformClick() Else p.cmdAnnulla.PerformClick()
                                                       End Sub)
                          f.tlbContabAnalitica.PerformClick()
                          f.tlbElabora.PerformClick()
                      Next
                  End Sub)
        ' The preview offered the amounts 300 and 200, in that order.
        Assert.Equal(New Object() {300D, 200D}, vImporti)
        ' Splitting on the phrase and subtracting one counts its occurrences. Two occurrences give
        ' three pieces, so 3 - 1 = 2, one for each PerformClick of Elabora that was refused.
        Assert.Equal(2, Split(Log(oApp), "richiede la compilazione della contabilità analitica").Length - 1)
        Assert.Equal(3L, CLng(Valore("SELECT COUNT(*) FROM priana WHERE pa_doppia='S'")))
        ' Registration 2 receives the 300 typed in the host window's row, which is kept only after
        ' the Conferma round.
        Assert.Equal(300D, CDec(Valore("SELECT pa_importo FROM priana WHERE pa_numreg=2")))
    End Sub

    <Fact>
    Public Sub ImportoCheNonQuadraBloccaDateDiverseAvvisano()
        Dim bAvviso As Boolean = False
        Anteprima(frm, Sub(f)
                      f.dsIcpg.Tables("PRIANA2FULL").Rows(0)("pa2_importo") = 250D
                      ' The values fill the PRIANA2FULL columns by position, adding a second
                      ' detail row for 300.
                      f.dsIcpg.Tables("PRIANA2FULL").Rows.Add(#12/15/2026#, 2, 1, 300, 300D)
                      f.tlbElabora.PerformClick()
                      f.dsIcpg.Tables("PRIANA2FULL").Rows(0)("pa2_importo") = 300D
                      ' The amount now matches, but the start date is moved to 1/1/2027. The
                      ' second Elabora then opens an FRMTXMSGB whose log must name registration 1,
                      ' row 1.
                      f.dsIcpg.Tables("PRIANA2FULL").Rows(0)("pa2_datini") = #1/1/2027#
                      Rispondi(Of FRMTXMSGB)(Sub(m)
                                                 bAvviso = m.mbLog.Text.Contains("Reg n° '1' riga '1'")
                                                 m.Close()
                                             End Sub)
                      f.tlbElabora.PerformClick()
                  End Sub)
        Assert.Contains("non quadra con l'importo definito in analitica", Log(oApp))
        Assert.True(bAvviso)
        ' Only the second Elabora writes, leaving three priana rows in total.
        Assert.Equal(3L, CLng(Valore("SELECT COUNT(*) FROM priana")))
    End Sub

    ''' <summary>A user who answers yes to the carry-over question.</summary>
    Private Class AppCheRispondeSi
        Inherits CLE__APP
        ''' <summary>
        ''' Batch is set to True, and the base constructor receives DEMO2, "admin" and Cartella.
        ''' </summary>
        Public Sub New()
            MyBase.New("DEMO2", "admin", Cartella)
            Batch = True
        End Sub
        ''' <summary>
        ''' Returns Yes whatever the text, so any yes/no question routed through this method is
        ''' accepted.
        ''' </summary>
        Public Overrides Function MsgBoxInfoYesNo_DefNo(ByVal strText As String) As DialogResult
            Return DialogResult.Yes
        End Function
    End Class

    <Fact>
    Public Sub DateDiCompetenzaVariateVannoSulDettaglioSoloSeConfermato()
        Dim vDate As New List(Of Object)
        For Each frmDitta As FRMTXIEDF In {frm, Apri(New AppCheRispondeSi)}
            ' The second form starts with its own empty field, so it reuses the path written by
            ' the constructor.
            frmDitta.edFileIncPag.Text = frm.edFileIncPag.Text
            Anteprima(frmDitta, Sub(f)
                                    Riga(f, 0)("pn_datini") = #1/1/2027#
                                    ' The check is called directly after changing pn_datini on row
                                    ' 0, and the resulting pa2_datini is recorded.
                                    f.ControllaSeDateCompetenzaVariate()
                                    vDate.Add(f.dsIcpg.Tables("PRIANA2FULL").Rows(0)("pa2_datini"))
                                    f.Close()
                                End Sub)
        Next
        ' With the base app the detail start date stays DBNull. With the yes-answering app it
        ' takes the new 1/1/2027.
        Assert.Equal(New Object() {DBNull.Value, #1/1/2027#}, vDate.ToArray)
    End Sub
End Class
