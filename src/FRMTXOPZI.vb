' Edits the per-company options kept in the BSTXIEDF settings section: account codes, a causale, a
' commessa and several export flags, each code being checked against the database as it is
' entered. Init stores the menu, app and call parameters and fixes the company (DittaCorrente)
' before the designer controls are built. Load then configures the controls, fills oCleIedf
' through LeggiOpzioni and reads two settings directly, copying everything into the editors. Each
' code editor's ValidatedAndChanged handler looks its code up with oMenu.ValCodiceDb and either
' shows the description or shows an error and resets the editor to "0". cmdOk writes every value
' back with oMenu.SaveSettingBus under DittaCorrente, cmdAnnulla closes without writing, and every
' handler catches its own exceptions and passes them to GestError instead of rethrowing.
Imports SytaVan.CLN__STD
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors

Partial Public Class FRMTXOPZI
    Inherits FRM__CHIL
    Public oCallParams As CLE__CLDP
    Public dcRite As New BindingSource
    ''' <summary>
    ''' Options reader used by Load. It must be assigned before the form loads, because Load calls
    ''' LeggiOpzioni on it and then reads its fields; cmdOk saves through oMenu instead of through
    ''' this object.
    ''' </summary>
    Public oCleIedf As CLETXIEDF

    ''' <summary>
    ''' Must run before the form is shown: it sets oMenu, oApp and DittaCorrente, which every other
    ''' method relies on, and only then builds the designer controls. An empty Ditta falls back to
    ''' oApp.Ditta, so passing "" and omitting the argument behave the same. The function returns
    ''' True on every path.
    ''' </summary>
    Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If
        ' Non si usa
        GctlTipoDoc = ""
        Me.InitializeComponent()
        ' Taking the size right after InitializeComponent fixes the designer layout as the
        ' minimum, so the user cannot shrink the form below it.
        Me.MinimumSize = Me.Size
        Return True
    End Function

    ''' <summary>
    ''' Gives each editor and checkbox its translated caption through oApp.Tr, then calls
    ''' NTSScriptExec for the InitControls step once all parameters are set. The setup is bracketed
    ''' by InitControlsBeginEndInit with False and then True; the True call sits outside the Try, so
    ''' it still runs when a setup call throws and GestError has handled the exception.
    ''' </summary>
    Public Overridable Sub InitControls()
        'Inizializzazione parametri campi
        Me.InitControlsBeginEndInit(Me, False)

        Try
            ' The account editors (autonomi, provvigioni, both transit accounts, bank, IVA storno)
            ' all receive the same last argument 6 and are checked against ANAGRA by the handlers
            ' below, while the causale and commessa editors get their own values and tables.
            Me.edAutonomi.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022698272401, "Conto autonomi"), 6)
            Me.edProvvigioni.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022698272402, "Conto provvigioni"), 6)
            Me.edDittaDocFinanceValue.NTSSetParam(oMenu, oApp.Tr(Me, 128230022698272438, "Ditta DocFinance"), 10, True)
            Me.ckSepa.NTSSetParam(oMenu, oApp.Tr(Me, 128230022698275788, "Integra il tracciato export scadenze di tipo RID con le informazioni SEPA."), "S", "N")
            Me.ckRiportaDescrScadenSuNote.NTSSetParam(oMenu, oApp.Tr(Me, 128230022698275789, "Riporta la descrizione scadenza nel campo note del tracciato export scadenze"), "S", "N")
            Me.ckExportAncheContoEffetti.NTSSetParam(oMenu, oApp.Tr(Me, 128230022698275008, "Integra il tracciato export scadenze con le scadenze aperte sul conto effetti attivi"), "S", "N")
            Me.edNoteContoEff.NTSSetParam(oMenu, oApp.Tr(Me, 128230022690072438, "Note su record conto effetti"), 80, True)
            Me.edIvaEsigDiff.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022698272406, "Codice causale contabile IVA Esig. Diff."), 86)
            Me.edCommessaAutoCA.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022698332406, "Codice commessa"), 10)
            Me.edAutonomiContoTransito.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022698272561, "C/transito riten. autonomi"), 6)
            Me.edProvvigioniContoTransito.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022698275602, "C/transito riten. provvigioni"), 6)
            Me.edContoBancaInso.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022698275603, "Conto banca"), 6)
            Me.edIvaEsigDiffContoStorno.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022698275659, "Sottoconto storno IVA"), 6)
            Me.ckEsportaNumCommessa.NTSSetParam(oMenu, oApp.Tr(Me, 130867836912621140, "Integra il tracciato export scadenze di tipo RID con il numero di commessa"), "S", "N")

            NTSScriptExec("InitControls", Me, Nothing)

        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        Me.InitControlsBeginEndInit(Me, True)
    End Sub

    ''' <summary>
    ''' Order matters here: controls are configured and GctlSetRoules is applied before any value is
    ''' loaded, and LeggiOpzioni runs before any oCleIedf field is read, because the editors are
    ''' filled from those fields.
    ''' </summary>
    Public Overridable Sub FRMTXOPZI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.InitControls()

            Me.GctlSetRoules()

            Me.oCleIedf.LeggiOpzioni()
            Me.edAutonomi.Text = NTSCStr(Me.oCleIedf.nContoAutonomi)
            Me.edProvvigioni.Text = NTSCStr(Me.oCleIedf.nContoProvvigioni)
            Me.edIvaEsigDiff.Text = NTSCStr(Me.oCleIedf.nCausaleIvaEsigibilitàDifferita)
            Me.edIvaEsigDiffContoStorno.Text = NTSCStr(Me.oCleIedf.nContoStornoIvaEsigibilitaDifferita)
            Me.edCommessaAutoCA.Text = NTSCStr(Me.oCleIedf.nCommessaAutoCA)
            ' The label shows the company fixed in Init, which is the same company cmdOk saves
            ' under.
            lbDittaCorrenteValue.Text = DittaCorrente
            ' The DocFinance company code is stored in a different shape from the other options:
            ' the section is "." and the key is the current company code itself, giving each
            ' company one entry that holds its DocFinance code. cmdOk writes it back in the same
            ' shape.
            edDittaDocFinanceValue.Text = oMenu.GetSettingBus("BSTXIEDF", "OPZIONI", ".", DittaCorrente, "", " ", "")
            ' The SEPA box can be changed only when RID management is on. Otherwise it is disabled
            ' and a note is appended to its caption, but its checked state is still loaded from
            ' bGestRIDSEPA below and saved by cmdOk.
            If Me.oCleIedf.bGestRID = True Then
                ckSepa.Enabled = True
            Else
                Me.ckSepa.Enabled = False
                Me.ckSepa.Text &= vbCrLf & "NB: richiede che la gestione RID sia abilitata."
            End If
            If Me.oCleIedf.bGestRIDSEPA = True Then
                ckSepa.Checked = True
            Else
                ckSepa.Checked = False
            End If
            If Me.oCleIedf.bRiportaDescrScadenSuNote = True Then
                ckRiportaDescrScadenSuNote.Checked = True
            Else
                ckRiportaDescrScadenSuNote.Checked = False
            End If
            ' Only the stored values "SiTABPECG" and "SiSCADEN" tick the checkbox and select a
            ' source option. "No" or any other value matches no Case, so the checkbox and options
            ' keep their designer state. Setting Checked here raises
            ' ckExportAncheContoEffetti_CheckedChanged whenever the value changes.
            Select Case Me.oCleIedf.strContoEffetti
                Case "SiTABPECG"
                    ckExportAncheContoEffetti.Checked = True
                    optContoEffettiDaPersCG.Checked = True
                Case "SiSCADEN"
                    ckExportAncheContoEffetti.Checked = True
                    optContoEffettiDaContropScaden.Checked = True
            End Select
            ' The note is loaded whatever the export choice, but cmdOk saves it only when the
            ' checkbox is ticked.
            edNoteContoEff.Text = Me.oCleIedf.strContoEffettiNote
            If Me.oCleIedf.bContoTransitoRitenute = True Then
                ckContoTransitoRitenute.Checked = True
            Else
                ckContoTransitoRitenute.Checked = False
                edAutonomiContoTransito.Text = "0"
                edProvvigioniContoTransito.Text = "0"
            End If
            ' Stored transit and bank account codes are converted with NTSCStr like the other
            ' numeric options; the editors hold them as text, and cmdOk saves that text unchanged.
            Me.edAutonomiContoTransito.Text = NTSCStr(Me.oCleIedf.nContoTransitoRitenuteAutonomi)
            Me.edProvvigioniContoTransito.Text = NTSCStr(Me.oCleIedf.nContoTransitoRitenuteProvvigioni)
            Me.edContoBancaInso.Text = NTSCStr(Me.oCleIedf.nContoBancaInso)
            ' This flag is read straight from settings rather than from oCleIedf. cmdOk stores
            ' booleans as "-1" or "0", and CBool("-1") is True while CBool("0") is False. "0" is
            ' also the default when nothing is stored, so a missing entry leaves the box unticked.
            If CBool(oMenu.GetSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "EsportaNumCommessa", "0", " ", "0")) Then
                ckEsportaNumCommessa.Checked = True
            Else
                ckEsportaNumCommessa.Checked = False
            End If
        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Writes each option with a separate SaveSettingBus call under section OPZIONI and the current
    ''' company, then closes. Close is the last step inside the Try, so an exception from any save
    ''' leaves the earlier settings already written, skips the rest, and keeps the form open after
    ''' GestError reports it.
    ''' </summary>
    Public Overridable Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Try
            ' Called before any editor text is read, so the editor last in use goes through
            ' validation before its value is saved.
            ValidaLastControl()

            ' Codes are saved as the editors' raw Text, so a field reset to "0" by its validation
            ' handler is stored as "0".
            oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "ContoAutonomi", edAutonomi.Text, " ", "...", "...", "...")
            oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "ContoProvvigioni", edProvvigioni.Text, " ", "...", "...", "...")
            oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", ".", DittaCorrente, edDittaDocFinanceValue.Text, " ", "...", "...", "...")
            ' Checkbox flags are written as "-1" when ticked and "0" when not, the form that Load
            ' reads back with CBool.
            If Me.ckSepa.Checked = True Then
                oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "GestRIDSEPA", "-1", " ", "...", "...", "...")
            Else
                oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "GestRIDSEPA", "0", " ", "...", "...", "...")
            End If
            If Me.ckRiportaDescrScadenSuNote.Checked = True Then
                oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "RiportaDescrScadenSuNote", "-1", " ", "...", "...", "...")
            Else
                oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "RiportaDescrScadenSuNote", "0", " ", "...", "...", "...")
            End If
            ' The stored value has three states. It is "SiSCADEN" when
            ' optContoEffettiDaContropScaden is selected, "SiTABPECG" otherwise (including when
            ' neither option is selected), and "No" when export is off. The note is written only
            ' in the ticked case, so unticking leaves the previously stored note in place.
            If Me.ckExportAncheContoEffetti.Checked = True Then
                If Me.optContoEffettiDaContropScaden.Checked = True Then
                    oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "ExportAncheContoEffetti", "SiSCADEN", " ", "...", "...", "...")
                Else
                    oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "ExportAncheContoEffetti", "SiTABPECG", " ", "...", "...", "...")
                End If
                oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "ExportAncheContoEffettiNote", Me.edNoteContoEff.Text, " ", "...", "...", "...")
            Else
                oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "ExportAncheContoEffetti", "No", " ", "...", "...", "...")
            End If
            oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "ContoStornoEsigibilitaDifferita", edIvaEsigDiffContoStorno.Text, " ", "...", "...", "...")
            oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "CausaleIvaEsigibilitàDifferita", edIvaEsigDiff.Text, " ", "...", "...", "...")
            oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "CommessaAutoCA", edCommessaAutoCA.Text, " ", "...", "...", "...")
            ' Transit account codes are saved whatever the state of ckContoTransitoRitenute; the
            ' checkbox itself is stored separately below as its own flag.
            oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "ContoTransitoRitenuteAutonomi", edAutonomiContoTransito.Text, " ", "...", "...", "...")
            oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "ContoTransitoRitenuteProvvigioni", edProvvigioniContoTransito.Text, " ", "...", "...", "...")
            If ckContoTransitoRitenute.Checked = True Then
                oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "ContoTransitoRitenute", "-1", " ", "...", "...", "...")
            Else
                oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "ContoTransitoRitenute", "0", " ", "...", "...", "...")
            End If
            oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "ContoBancaInso", edContoBancaInso.Text, " ", "...", "...", "...")
            If Me.ckEsportaNumCommessa.Checked = True Then
                oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "EsportaNumCommessa", "-1", " ", "...", "...", "...")
            Else
                oMenu.SaveSettingBus("BSTXIEDF", "OPZIONI", DittaCorrente, "EsportaNumCommessa", "0", " ", "...", "...", "...")
            End If

            Me.Close()
        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without any SaveSettingBus call, so edits made on the form are discarded and the
    ''' stored options stay as they were.
    ''' </summary>
    Public Overridable Sub cmdAnnulla_Click(sender As Object, e As EventArgs) Handles cmdAnnulla.Click
        Try
            Me.Close()
        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the autonomi editor is validated with a changed value. A code that NTSCInt turns
    ''' into 0 means no account: the description is cleared and no lookup is made. Otherwise
    ''' ValCodiceDb looks the code up in ANAGRA for the current company and fills dt. The AndAlso
    ''' chain short-circuits, so a failed call, a null table and zero rows all take the error
    ''' branch. On success, an_descr1 of the first row becomes the description.
    ''' </summary>
    Public Overridable Sub edAutonomi_ValidatedAndChanged(sender As Object, e As EventArgs) Handles edAutonomi.ValidatedAndChanged
        Try
            'Apro tabella ed effettuo controlli
            If NTSCInt(edAutonomi.Text) = 0 Then
                Me.lbDesAutonomi.Text = ""
                Exit Sub
            End If

            Dim dt As New DataTable
            ' Caso in cui il valore esista.
            If oMenu.ValCodiceDb(Me.edAutonomi.Text, DittaCorrente, "ANAGRA", "N", "", dt, "", "", "") AndAlso (Not dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                'all'uscita della textbox scrivere la causale di fianco
                Me.lbDesAutonomi.Text = NTSCStr(dt.Rows(0).Item("an_descr1"))
            Else
                ' The entered code and the field's label caption are inserted between the '|'
                ' markers of the translated text, so the message names both the rejected code and
                ' the field it came from.
                oApp.MsgBoxErr(oApp.Tr(Me, 128230022698272100, "Codice conto '|" & edAutonomi.Text & "|' inserito in '|" & lbAutonomi.Text & "|' inesistente!"))
                edAutonomi.Text = "0"
            End If

        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the autonomi rule to the provvigioni account: zero skips the lookup, and an ANAGRA
    ''' miss shows an error and resets the code to "0".
    ''' </summary>
    Public Overridable Sub edProvvigioni_ValidatedAndChanged(sender As Object, e As EventArgs) Handles edProvvigioni.ValidatedAndChanged
        Try
            'Apro tabella ed effettuo controlli
            If NTSCInt(edProvvigioni.Text) = 0 Then
                Me.lbDesProvvigioni.Text = ""
                Exit Sub
            End If

            Dim dt As New DataTable
            ' Caso in cui il valore esista.
            If oMenu.ValCodiceDb(Me.edProvvigioni.Text, DittaCorrente, "ANAGRA", "N", "", dt, "", "", "") AndAlso (Not dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                'all'uscita della textbox scrivere la causale di fianco
                Me.lbDesProvvigioni.Text = NTSCStr(dt.Rows(0).Item("an_descr1"))
            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 128230022698272101, "Codice conto '|" & edProvvigioni.Text & "|' inserito in '|" & lbProvvigioni.Text & "|' inesistente!"))
                edProvvigioni.Text = "0"
            End If

        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same ANAGRA check to the autonomi transit account. The check runs on any changed
    ''' value, whatever the state of ckContoTransitoRitenute.
    ''' </summary>
    Public Overridable Sub edAutonomiContoTransito_ValidatedAndChanged(sender As Object, e As EventArgs) Handles edAutonomiContoTransito.ValidatedAndChanged
        Try
            'Apro tabella ed effettuo controlli
            If NTSCInt(edAutonomiContoTransito.Text) = 0 Then
                Me.lbDesAutonomiContoTransito.Text = ""
                Exit Sub
            End If

            Dim dt As New DataTable
            ' Caso in cui il valore esista.
            If oMenu.ValCodiceDb(Me.edAutonomiContoTransito.Text, DittaCorrente, "ANAGRA", "N", "", dt, "", "", "") AndAlso (Not dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                'all'uscita della textbox scrivere la causale di fianco
                Me.lbDesAutonomiContoTransito.Text = NTSCStr(dt.Rows(0).Item("an_descr1"))
            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 128230022698272102, "Codice conto '|" & edAutonomiContoTransito.Text & "|' inserito in '|" & lbAutonomiContoTransito.Text & "|' inesistente!"))
                edAutonomiContoTransito.Text = "0"
            End If

        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same ANAGRA check to the provvigioni transit account, with the same reset to "0"
    ''' on a miss.
    ''' </summary>
    Public Overridable Sub edProvvigioniContoTransito_ValidatedAndChanged(sender As Object, e As EventArgs) Handles edProvvigioniContoTransito.ValidatedAndChanged
        Try
            'Apro tabella ed effettuo controlli
            If NTSCInt(edProvvigioniContoTransito.Text) = 0 Then
                Me.lbDesProvvigioniContoTransito.Text = ""
                Exit Sub
            End If

            Dim dt As New DataTable
            ' Caso in cui il valore esista.
            If oMenu.ValCodiceDb(Me.edProvvigioniContoTransito.Text, DittaCorrente, "ANAGRA", "N", "", dt, "", "", "") AndAlso (Not dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                'all'uscita della textbox scrivere la causale di fianco
                Me.lbDesProvvigioniContoTransito.Text = NTSCStr(dt.Rows(0).Item("an_descr1"))
            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 128230022698272103, "Codice conto '|" & edProvvigioniContoTransito.Text & "|' inserito in '|" & lbProvvigioniContoTransito.Text & "|' inesistente!"))
                edProvvigioniContoTransito.Text = "0"
            End If

        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Checks the causale against TABCAUC rather than ANAGRA and adds a second rule: the first
    ''' row's tb_tipmov must be "Q". For example, a found code with tb_tipmov "Q" shows its
    ''' tb_descauc, while the same code with any other tb_tipmov gets the movement-type message. A
    ''' code that ValCodiceDb rejects, a null table or no rows all get the inexistent message. Every
    ''' failure resets the editor to "0" and clears the description.
    ''' </summary>
    Public Overridable Sub edIvaEsigDiff_ValidatedAndChanged(sender As Object, e As EventArgs) Handles edIvaEsigDiff.ValidatedAndChanged
        Try
            'Apro tabella ed effettuo controlli
            If NTSCInt(edIvaEsigDiff.Text) = 0 Then
                Me.lbIvaEsigDiffDes.Text = ""
                Exit Sub
            End If

            Dim dt As New DataTable
            ' Caso in cui il valore esista.
            If oMenu.ValCodiceDb(Me.edIvaEsigDiff.Text, DittaCorrente, "TABCAUC", "N", "", dt, "", "", "") Then
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        ' The ToString value is compared with "Q" exactly, so the match is
                        ' case-sensitive, and a DBNull tb_tipmov becomes an empty string and
                        ' fails.
                        If dt.Rows(0).Item("tb_tipmov").ToString = "Q" Then
                            'all'uscita della textbox scrivere la causale di fianco
                            Me.lbIvaEsigDiffDes.Text = NTSCStr(dt.Rows(0).Item("tb_descauc"))
                        Else
                            oApp.MsgBoxErr(oApp.Tr(Me, 128230022698272418, "Codice causale contabile IVA Esig. Diff. scelta non ha come tipo movimento impostato 'Inc.Fatt.Iva e.diff.'."))
                            Me.edIvaEsigDiff.Text = "0"
                            Me.lbIvaEsigDiffDes.Text = ""
                        End If
                    Else
                        oApp.MsgBoxErr(oApp.Tr(Me, 128230022698272416, "Codice causale contabile IVA Esig. Diff. inesistente!"))
                        Me.edIvaEsigDiff.Text = "0"
                        Me.lbIvaEsigDiffDes.Text = ""
                    End If
                Else
                    oApp.MsgBoxErr(oApp.Tr(Me, 128230022698272416, "Codice causale contabile IVA Esig. Diff. inesistente!"))
                    Me.edIvaEsigDiff.Text = "0"
                    Me.lbIvaEsigDiffDes.Text = ""
                End If
            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 128230022698272416, "Codice causale contabile IVA Esig. Diff. inesistente!"))
                Me.edIvaEsigDiff.Text = "0"
                Me.lbIvaEsigDiffDes.Text = ""
            End If
            Exit Sub
        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the commessa code in COMMESS and shows co_descr1. Unlike the causale there is no
    ''' extra field test, so any code that is found is accepted. The three failure paths are
    ''' identical: message, code reset to "0", description cleared.
    ''' </summary>
    Public Overridable Sub edCommessaAutoCA_ValidatedAndChanged(sender As Object, e As EventArgs) Handles edCommessaAutoCA.ValidatedAndChanged
        Try
            'Apro tabella ed effettuo controlli
            If NTSCInt(edCommessaAutoCA.Text) = 0 Then
                Me.lbCommessaAutoCADes.Text = ""
                Exit Sub
            End If

            Dim dt As New DataTable
            ' Caso in cui il valore esista.
            If oMenu.ValCodiceDb(Me.edCommessaAutoCA.Text, DittaCorrente, "COMMESS", "N", "", dt, "", "", "") Then
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        Me.lbCommessaAutoCADes.Text = NTSCStr(dt.Rows(0).Item("co_descr1"))
                    Else
                        oApp.MsgBoxErr(oApp.Tr(Me, 128230024698272416, "Codice commessa inesistente!"))
                        Me.edCommessaAutoCA.Text = "0"
                        Me.lbCommessaAutoCADes.Text = ""
                    End If
                Else
                    oApp.MsgBoxErr(oApp.Tr(Me, 128230024698272416, "Codice commessa inesistente!"))
                    Me.edCommessaAutoCA.Text = "0"
                    Me.lbCommessaAutoCADes.Text = ""
                End If
            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 128230024698272416, "Codice commessa inesistente!"))
                Me.edCommessaAutoCA.Text = "0"
                Me.lbCommessaAutoCADes.Text = ""
            End If
            Exit Sub
        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' When export is ticked, the source options and the note are handed to GctlSetVisEnab instead
    ''' of being enabled here. When export is unticked they are disabled directly, so no source or
    ''' note can be chosen. cmdOk then writes only "No" and leaves the previously stored note
    ''' untouched.
    ''' </summary>
    Public Overridable Sub ckExportAncheContoEffetti_CheckedChanged(sender As Object, e As EventArgs) Handles ckExportAncheContoEffetti.CheckedChanged
        Try
            If ckExportAncheContoEffetti.Checked = True Then
                GctlSetVisEnab(Me.optContoEffettiDaContropScaden, False)
                GctlSetVisEnab(Me.optContoEffettiDaPersCG, False)
                GctlSetVisEnab(Me.lbNoteContoEff, False)
                GctlSetVisEnab(Me.edNoteContoEff, False)
            Else
                Me.optContoEffettiDaContropScaden.Enabled = False
                Me.optContoEffettiDaPersCG.Enabled = False
                Me.lbNoteContoEff.Enabled = False
                Me.edNoteContoEff.Enabled = False
            End If
        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the transit-account group. Ticking hands the labels, editors and
    ''' description labels to GctlSetVisEnab, and unticking disables all six directly. The codes
    ''' they hold are still saved by cmdOk.
    ''' </summary>
    Public Overridable Sub ckContoTransitoRitenute_CheckedChanged(sender As Object, e As EventArgs) Handles ckContoTransitoRitenute.CheckedChanged
        Try
            If ckContoTransitoRitenute.Checked = True Then
                GctlSetVisEnab(Me.lbAutonomiContoTransito, False)
                GctlSetVisEnab(Me.lbProvvigioniContoTransito, False)
                GctlSetVisEnab(Me.edAutonomiContoTransito, False)
                GctlSetVisEnab(Me.edProvvigioniContoTransito, False)
                GctlSetVisEnab(Me.lbDesAutonomiContoTransito, False)
                GctlSetVisEnab(Me.lbDesProvvigioniContoTransito, False)
            Else
                Me.lbAutonomiContoTransito.Enabled = False
                Me.lbProvvigioniContoTransito.Enabled = False
                Me.edAutonomiContoTransito.Enabled = False
                Me.edProvvigioniContoTransito.Enabled = False
                Me.lbDesAutonomiContoTransito.Enabled = False
                Me.lbDesProvvigioniContoTransito.Enabled = False
            End If
        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same ANAGRA check to the bank account code, resetting the editor to "0" when the
    ''' code is not found.
    ''' </summary>
    Public Overridable Sub edContoBancaInso_ValidatedAndChanged(sender As Object, e As EventArgs) Handles edContoBancaInso.ValidatedAndChanged
        Try
            'Apro tabella ed effettuo controlli
            If NTSCInt(edContoBancaInso.Text) = 0 Then
                Me.lbContoBancaInsoDes.Text = ""
                Exit Sub
            End If

            Dim dt As New DataTable
            ' Caso in cui il valore esista.
            If oMenu.ValCodiceDb(Me.edContoBancaInso.Text, DittaCorrente, "ANAGRA", "N", "", dt, "", "", "") AndAlso (Not dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                'all'uscita della textbox scrivere la causale di fianco
                Me.lbContoBancaInsoDes.Text = NTSCStr(dt.Rows(0).Item("an_descr1"))
            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 128230022698592100, "Codice conto '|" & edContoBancaInso.Text & "|' inserito in '|" & lbContoBancaInso.Text & "|' inesistente!"))
                edContoBancaInso.Text = "0"
            End If

        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same ANAGRA check to the storno account paired with the deferred-VAT causale.
    ''' cmdOk saves this code under ContoStornoEsigibilitaDifferita.
    ''' </summary>
    Public Overridable Sub edIvaEsigDiffContoStorno_ValidatedAndChanged(sender As Object, e As EventArgs) Handles edIvaEsigDiffContoStorno.ValidatedAndChanged
        Try
            'Apro tabella ed effettuo controlli
            If NTSCInt(edIvaEsigDiffContoStorno.Text) = 0 Then
                Me.lbIvaEsigDiffDesContoStorno.Text = ""
                Exit Sub
            End If

            Dim dt As New DataTable
            ' Caso in cui il valore esista.
            If oMenu.ValCodiceDb(Me.edIvaEsigDiffContoStorno.Text, DittaCorrente, "ANAGRA", "N", "", dt, "", "", "") AndAlso (Not dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                'all'uscita della textbox scrivere la causale di fianco
                Me.lbIvaEsigDiffDesContoStorno.Text = NTSCStr(dt.Rows(0).Item("an_descr1"))
            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 128230027698272103, "Codice conto '|" & edIvaEsigDiffContoStorno.Text & "|' inserito in '|" & lbIvaEsigDiffContoStorno.Text & "|' inesistente!"))
                edIvaEsigDiffContoStorno.Text = "0"
                Me.lbIvaEsigDiffDesContoStorno.Text = ""
            End If

        Catch exc As Exception
            Dim strApp As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
