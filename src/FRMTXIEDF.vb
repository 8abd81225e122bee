' Runs the window that exports the chart of accounts and the due-date schedule to text files, and
' imports collection/payment files and unpaid-item files. The import and export work is done by
' the entity that Init creates through NTSIstanziaDll. Init must run first so the entity exists
' and its RemoteEvent is hooked. Load then sets up the controls, restores the last paths and check
' states, confirms the company through LeggiDatiDitta and, in batch mode, replays a key=value
' parameter file and closes. Each command passes control values to an entity method and shares
' dsIedf and the entity's file-name fields with it. The entity reports progress back through
' PROGRESS_START and PROGRESS_STEP events.
Imports System.IO
Imports System.ComponentModel
Imports System.Data
Imports System.ComponentModel.Design
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Columns
Imports BasicExpress.Remoting
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__STD
Imports SytaVan.CLE__APP
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLE__MENU
Imports SytaVan.CLE__EVNT
Imports SytaVan.CLE__BASE
Imports SytaVan.CLE__BASE.CSTConfigurationType

Partial Public Class FRMTXIEDF
    Inherits FRM__CHIL
    ''' <summary>
    ''' Module masks handed unchanged to oMenu.CambioDitta through the read-only properties below.
    ''' Only ModuliSup_P starts non-zero, and the shown code never changes any of them.
    ''' </summary>
    Private Moduli_P As Integer = 0
    Private ModuliExt_P As Integer = 0
    Private ModuliSup_P As Integer = 2048
    Private ModuliSupExt_P As Integer = 0
    Private ModuliPtn_P As Integer = 0
    Private ModuliPtnExt_P As Integer = 0

    ''' <summary>
    ''' Entity created in Init. Every import and export, the selected file names (strFileName,
    ''' strFileNameInso) and the company code strDittaCorrente go through this one instance.
    ''' </summary>
    Public oCleIedf As CLETXIEDF
    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' Data set passed to EsportaPDC, EsportaScadenziario and ImportaIncassiPagamenti. After an
    ''' import it is handed to FRMTXICPG as dsIcpg, so the review form works on the same object.
    ''' </summary>
    Public dsIedf As DataSet
    Public dcIedf As New BindingSource

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Read-only views of the module masks. LeggiDatiDitta passes all six to CambioDitta in this
    ''' order.
    ''' </summary>
    Public ReadOnly Property Moduli() As Integer
        Get
            Return Moduli_P
        End Get
    End Property

    Public ReadOnly Property ModuliExt() As Integer
        Get
            Return ModuliExt_P
        End Get
    End Property

    Public ReadOnly Property ModuliSup() As Integer
        Get
            Return ModuliSup_P
        End Get
    End Property

    Public ReadOnly Property ModuliSupExt() As Integer
        Get
            Return ModuliSupExt_P
        End Get
    End Property

    Public ReadOnly Property ModuliPtn() As Integer
        Get
            Return ModuliPtn_P
        End Get
    End Property

    Public ReadOnly Property ModuliPtnExt() As Integer
        Get
            Return ModuliPtnExt_P
        End Get
    End Property

    ' Funzioni standard del programma ------------------------------------------------

    '''<summary>Inizializzazione variabili specifiche del programma</summary>
    Public Shadows Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        'L'inizializzazione base è gestita dal chiamante.
        oMenu = Menu
        ' Application services such as messages, translation, directories and the batch flag are
        ' all reached through the menu's App.
        oApp = oMenu.App
        oCallParams = Param
        '---
        If Not Ditta = "" Then
            ' An explicit company code wins. An empty one falls back to the application's current
            ' company.
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If
        '---
        GctlTipoDoc = ""
        InitializeComponent()
        ' Fixes the minimum size to the designer size, so it must come after InitializeComponent,
        ' which sets that size.
        Me.MinimumSize = Me.Size

        '---
        Dim NTSIstanze As Object
        Dim strErrore As String


        '---
        strErrore = ""
        NTSIstanze = Nothing
        ' NTSIstanziaDll fills NTSIstanze with the entity and puts any failure text in strErrore,
        ' which is then shown between pipes. On failure Init returns False before oCleIedf is
        ' assigned.
        If Not NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNTXIEDF", "BETXIEDF", NTSIstanze, strErrore) Then
            oApp.MsgBoxErr(oApp.Tr(Me, 128587983450625000, "ERRORE in fase di creazione Entity:" & vbCrLf & "|" & strErrore & "|"))
            Return False
        End If
        ' Late-bound assignment from Object; every later call on oCleIedf depends on this having
        ' succeeded.
        oCleIedf = NTSIstanze

        '---
        bRemoting = Menu.Remoting("BNTXIEDF", strRemoteServer, strRemotePort)

        '---
        AddHandler oCleIedf.RemoteEvent, AddressOf GestisciEventiEntity
        ' A False from the entity's Init makes the form's Init fail. The handler was attached just
        ' before this call, so events the entity raises from here on reach GestisciEventiEntity.
        If Not oCleIedf.Init(oApp, oScript, oMenu.oCleComm, "PRINOT", bRemoting, strRemoteServer, strRemotePort) Then Return False
        '
        Return True
    End Function
    ''' <summary>
    ''' Sets up toolbar images, the fiscal-year combo and the captions and values of the option
    ''' controls between the two InitControlsBeginEndInit calls. An error is logged by GestError,
    ''' and the closing call after the Try still runs.
    ''' </summary>
    Public Overridable Sub InitControls()
        'Richiamo le initControls del padre
        InitControlsBeginEndInit(Me, False)
        '

        Try
            Dim dtEscomp As DataTable
            '
            Try
                ' A missing image is absorbed by the empty Catch, so the toolbar is still set up
                ' without glyphs.
                tlbStrumenti.GlyphPath = oApp.ChildImageDir & "\options.gif"
                tlbGuida.GlyphPath = oApp.ChildImageDir & "\help.gif"
                tlbEsci.GlyphPath = oApp.ChildImageDir & "\exit.gif"
            Catch ex As Exception
            End Try
            tlbMain.NTSSetToolTip()
            '
            dtEscomp = New DataTable()
            dtEscomp.Columns.Add("cod", GetType(String))
            dtEscomp.Columns.Add("val", GetType(String))
            dtEscomp.Rows.Add("C", "Corrente")
            dtEscomp.Rows.Add("P", "Precedente")
            dtEscomp.AcceptChanges()
            '
            cbEscomp.DataSource = dtEscomp
            cbEscomp.DisplayMember = "val"
            cbEscomp.ValueMember = "cod"
            cbEscomp.NTSSetParam(oApp.Tr(Me, 128230022939244939, "Esercizio registrazione"))


            'PDC
            edDataPDC.NTSSetParam(oMenu, oApp.Tr(Me, 128571256152187501, "Data PDC"), False)

            ' The S/N pair given to each check box matches the letters FormClosing writes to the
            ' RECENT settings for the same box.
            ckBO.NTSSetParam(oMenu, oApp.Tr(Me, 128571256152187507, "Esporta anche scadenze con provenienza documenti (BO)"), "S", "N")
            ckOR.NTSSetParam(oMenu, oApp.Tr(Me, 128571256152187503, "Esporta anche scadenze con provenienza ordini (OR)"), "S", "N")
            ' The two options form a pair. optAllPDC.Checked is passed to EsportaPDC as its
            ' export-everything flag, so choosing optNewModPDC sends False.
            optAllPDC.NTSSetParam(oMenu, oApp.Tr(Me, 128571256152187504, "Esporta tutto il piano dei conti"), "A")
            optNewModPDC.NTSSetParam(oMenu, oApp.Tr(Me, 128571256152187505, "Esporta solo i conti nuovi/modificati"), "M")
            ckNonAggDataPDC.NTSSetParam(oMenu, oApp.Tr(Me, 128571256152187506, "Non aggiornare la data ultima richiesta dati nell'anagrafica"), "S", "N")
            ckStpn.NTSSetParam(oMenu, oApp.Tr(Me, 128571256152187508, "Lancia la stampa prima nota al termine dell'elaborazione"), "S", "N")

            'Lancia la stampa prima nota al termine
            ckStpnInso.NTSSetParam(oMenu, oApp.Tr(Me, 128571256152187578, "Lancia la stampa prima nota al termine dell'elaborazione (insoluti)"), "S", "N")


            edDataInso.NTSSetParam(oMenu, oApp.Tr(Me, 128571256152187291, "Data elaborazione insoluti"), True)


            ' The script hook runs after the standard setup, so a script sees and can override
            ' every value set above.
            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        'Continua con le personalizzazioni
        InitControlsBeginEndInit(Me, True)
    End Sub
    ''' <summary>
    ''' Routes the entity's progress events to the progress bar. The event message is parsed as an
    ''' integer: PROGRESS_START sets the maximum and PROGRESS_STEP sets the current position. Every
    ''' other event type goes to the base handler.
    ''' </summary>
    Public Overrides Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        Dim StrErrore As String
        '
        Try
            Select Case e.TipoEvento
                Case "PROGRESS_STEP"
                    StepProgress(NTSCInt(e.Message))
                Case "PROGRESS_START"
                    StarProgress(NTSCInt(e.Message))
                Case Else
                    MyBase.GestisciEventiEntity(sender, e)
            End Select
        Catch ex As Exception
            StrErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Order matters. Controls are set up before saved values are put into them, InitExt receives
    ''' the starting company before LeggiDatiDitta may switch it, and the batch block runs only once
    ''' a company is confirmed.
    ''' </summary>
    Public Overridable Sub FRMTXIEDF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strPathAscDir As String = ""
        Dim strLine As String
        Dim vCampi As String()
        Dim strErrore As String
        '
        Dim blnStampaPDC As Boolean
        Dim blnStampaScad As Boolean
        Dim oSR As StreamReader

        '---
        Try
            'Call InitControls dello stesso form.
            InitControls()
            '---
            Call oCleIedf.InitExt(DittaCorrente)
            '---
            strPathAscDir = oApp.AscDir
            AddDirSep(strPathAscDir)
            '---
            edFileIncPag.Text = oMenu.GetSettingBus("BSTXIEDF", "RECENT", ".", "PercorsoFileIn", "", " ", "")
            ' Together with PercorsoFileIn on the line above, these keys restore the last paths
            ' used. FormClosing writes the same four keys back, and a never-saved key gives an
            ' empty path.
            edFileInso.Text = oMenu.GetSettingBus("BSTXIEDF", "RECENT", ".", "PercorsoFileIns", "", " ", "")
            edExpScadFile.Text = oMenu.GetSettingBus("BSTXIEDF", "RECENT", ".", "PercorsoFileSCA", "", " ", "")
            edExpPDCFile.Text = oMenu.GetSettingBus("BSTXIEDF", "RECENT", ".", "PercorsoFilePDC", "", " ", "")
            cbEscomp.SelectedValue = "C"
            '
            If oMenu.GetSettingBus("BSTXIEDF", "RECENT", ".", "ckBO", "N", " ", "N") = "N" Then
                ckBO.Checked = False
            Else
                ckBO.Checked = True
            End If
            ' As with ckBO above, any stored value other than N checks the box. A missing key
            ' defaults to N, which means unchecked.
            If oMenu.GetSettingBus("BSTXIEDF", "RECENT", ".", "ckOR", "N", " ", "N") = "N" Then
                ckOR.Checked = False
            Else
                ckOR.Checked = True
            End If
            If oMenu.GetSettingBus("BSTXIEDF", "RECENT", ".", "ckStpn", "N", " ", "N") = "N" Then
                ckStpn.Checked = False
            Else
                ckStpn.Checked = True
            End If
            If oMenu.GetSettingBus("BSTXIEDF", "RECENT", ".", "ckStpnInso", "N", " ", "N") = "N" Then
                ckStpnInso.Checked = False
            Else
                ckStpnInso.Checked = True
            End If
            ' The stored date is passed through NTSCDate and back to text so the field shows a
            ' normalised date. With no stored value the fallback is 01/01/1900.
            edDataPDC.Text = NTSCStr(NTSCDate(oMenu.GetSettingBus("BSTXIEDF", "RECENT", ".", "DataPDC", NTSCStr(NTSCDate(IntSetDate("01/01/1900"))), " ", NTSCStr(NTSCDate(IntSetDate("01/01/1900"))))))
            '
            optAllPDC.Checked = True
            ' The date field starts disabled, matching the all-accounts default set just above.
            edDataPDC.Enabled = False
            '
            '---
            GctlSetRoules()
            GctlApplicaDefaultValue(False)
            '
            pbProgProgressBar.Visible = False
            ' The progress display starts hidden. StarProgress shows it when the entity signals a
            ' start.
            lbElabora.Text = oApp.Tr(Me, 128230022698270527, "Nessuna elaborazione in corso.")
            '---
            Call LeggiDatiDitta()
            ' No company (change cancelled or refused): the program is closing, nothing runs.
            If DittaCorrente = "" Then Exit Sub
            '---
            blnStampaPDC = False
            blnStampaScad = False
            ' Batch replay. Each line of the parameter file is key=value, and the key is compared
            ' without regard to case. For example optAllPDC=-1 checks the option, while any value
            ' other than -1 clears it. Unknown keys are ignored.
            If oApp.Batch And Not oApp.AvvioProgrammaParametri.Trim = "" Then
                oSR = New StreamReader(oApp.AvvioProgrammaParametri)
                While Not oSR.EndOfStream
                    strLine = oSR.ReadLine
                    ' Split on =, so vCampi(1) is only the text before any second =. A matched key
                    ' on a line with no = has no vCampi(1); the exception is caught below and the
                    ' replay stops.
                    vCampi = strLine.Split("="c)
                    Select Case vCampi(0).ToLower
                        Case "optAllPDC".ToLower
                            optAllPDC.Checked = IIf(vCampi(1) = "-1", True, False)
                        Case "optNewModPDC".ToLower
                            optNewModPDC.Checked = IIf(vCampi(1) = "-1", True, False)
                        Case "ckNonAggDataPDC".ToLower
                            ckNonAggDataPDC.Checked = IIf(vCampi(1) = "-1", True, False)
                        Case "edDataPDC".ToLower
                            edDataPDC.Text = NTSCStr(vCampi(1))
                        Case "edExpPDCFile".ToLower
                            edExpPDCFile.Text = NTSCStr(vCampi(1))
                            ' The presence of an output-file key is what triggers the export after
                            ' the file is read. edExpScadFile does the same for the schedule
                            ' export.
                            blnStampaPDC = True
                        Case "ckOR".ToLower
                            ckOR.Checked = IIf(vCampi(1) = "-1", True, False)
                        Case "ckBO".ToLower
                            ckBO.Checked = IIf(vCampi(1) = "-1", True, False)
                        Case "edExpScadFile".ToLower
                            edExpScadFile.Text = NTSCStr(vCampi(1))
                            blnStampaScad = True
                    End Select
                End While
                oSR.Close()
                '
                If blnStampaPDC Then
                    ' The chart-of-accounts export runs before the schedule export. In batch both
                    ' handlers use the text-box paths and force the export whatever the
                    ' confirmation answer. Closing the form afterwards also runs FormClosing,
                    ' which saves the replayed paths.
                    Call Me.cmdExpPDC_Click(Nothing, Nothing)
                End If
                If blnStampaScad Then
                    Call Me.cmdExpScad_Click(Nothing, Nothing)
                End If
                '
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    Public Overridable Sub FRMTXIEDF_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ActivatedFirst

    End Sub
    ''' <summary>
    ''' Saves the four paths and four check boxes as S/N under the keys Load reads. The option pair,
    ''' edDataPDC and ckNonAggDataPDC are not written here.
    ''' </summary>
    Public Overridable Sub FRMTXIEDF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim strErrore As String

        Try
            oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "PercorsoFileIn", edFileIncPag.Text, " ", "NS.", "...", "...")
            oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "PercorsoFileIns", edFileInso.Text, " ", "NS.", "...", "...")
            oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "PercorsoFileSCA", edExpScadFile.Text, " ", "NS.", "...", "...")
            oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "PercorsoFilePDC", edExpPDCFile.Text, " ", "NS.", "...", "...")
            If Not ckBO.Checked Then
                oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "ckBO", "N", " ", "NS.", "...", "...")
            Else
                oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "ckBO", "S", " ", "NS.", "...", "...")
            End If
            If Not ckOR.Checked Then
                oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "ckOR", "N", " ", "NS.", "...", "...")
            Else
                oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "ckOR", "S", " ", "NS.", "...", "...")
            End If
            If Not ckStpn.Checked Then
                oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "ckStpn", "N", " ", "NS.", "...", "...")
            Else
                oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "ckStpn", "S", " ", "NS.", "...", "...")
            End If
            If Not ckStpnInso.Checked Then
                oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "ckStpnInso", "N", " ", "NS.", "...", "...")
            Else
                oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "ckStpnInso", "S", " ", "NS.", "...", "...")
            End If
        Catch ex As Exception
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    ''' <summary>
    ''' Lets the user switch company at any time through the same path Load uses.
    ''' </summary>
    Public Overridable Sub tlbCambiaDitta_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCambioDitta.ItemClick
        Try
            Call LeggiDatiDitta()
        Catch ex As Exception
            GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    Public Overridable Sub LeggiDatiDitta()
        Dim blnDittaChanged As Boolean, blnMenuChanged As Boolean
        Dim strErrore As String, strDitta As String = ""

        Try
            ' CambioDitta gets the current company and the module masks and returns the chosen
            ' company, or an empty string when the change is cancelled or refused. blnDittaChanged
            ' and blnMenuChanged are set only by this call, through its arguments.
            strDitta = oMenu.CambioDitta(oCallParams, DittaCorrente, "BNCGSTPN", "", Moduli, ModuliExt, ModuliSup, ModuliSupExt, ModuliPtn, ModuliPtnExt, blnDittaChanged, blnMenuChanged)
            ' Se Cambio Ditta è Annullato oppure non è andato a buon fine, chiudo la stampa
            If strDitta = "" Then Me.Close()

            ' Abilito o Disabilito (e Rendo Visibile o Invisibile) il pulsante Cambio Ditta
            If Not blnMenuChanged Then
                tlbCambioDitta.Enabled = False
                tlbCambioDitta.Visible = False
            Else
                GctlSetVisEnab(tlbCambioDitta, True)
            End If

            ' The form and the entity keep the same company code. The entity's copy is later sent
            ' as strPar3 to the prima nota print and to the unpaid-item program.
            DittaCorrente = strDitta
            oCleIedf.strDittaCorrente = strDitta
            ' A new company brings its own company data and options.
            If blnDittaChanged Then oCleIedf.InitExt(strDitta)

            ' The caption is rebuilt from the current text, so the title shows the active company.
            Text = oMenu.SetCaptionDitt(DittaCorrente, Text)
            'Ripristino il valore di default delle combo
            GctlApplicaDefaultValue(False)
            '--
        Catch ex As Exception
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub tlbGuida_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGuida.ItemClick
        ' Sends F1 to the form so help opens through the normal key handling.
        SendKeys.Send("{F1}")
    End Sub
    Public Overridable Sub tlbEsci_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsci.ItemClick
        Try
            ' Chiudo il programma (Form Close)
            Me.Close()
        Catch ex As Exception
            GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    Public Overridable Sub cmdExpPDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpPDC.Click
        Dim blnEsporta As Boolean
        Try
            ' Interactive runs with an empty target ask for a file through SetFile. Otherwise, and
            ' in every batch run, the text-box value becomes the entity's file name as it stands.
            If Not oApp.Batch AndAlso Trim(edExpPDCFile.Text) = "" Then
                If Not SetFile(edExpPDCFile.Text, "PDC") Then Exit Sub
                ' SetFile has already stored the chosen name in the entity; this line only shows
                ' it in the text box.
                edExpPDCFile.Text = oCleIedf.strFileName
            Else
                oCleIedf.strFileName = edExpPDCFile.Text
            End If
            '
            blnEsporta = False
            If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 128230022698270005, "Procedere con l'esportazione PDC selezionata?")) = Windows.Forms.DialogResult.Yes Then blnEsporta = True
            ' Batch mode forces the export whatever the answer to the box above.
            If oApp.Batch Then blnEsporta = True
            If Not blnEsporta Then Exit Sub
            ' The entity receives the export-everything flag, the flag that leaves the
            ' last-request date untouched (per its caption), and edDataPDC converted to a date.
            If oCleIedf.EsportaPDC(dsIedf, DittaCorrente, optAllPDC.Checked, ckNonAggDataPDC.Checked, NTSCDate(edDataPDC.Text)) Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 128230022698270006, "Esportazione PDC avvenuta correttamente."))
                ' Shows the name the entity holds after the export.
                edExpPDCFile.Text = oCleIedf.strFileName
                ' Only when the last-request date was allowed to change is the date field reloaded
                ' from the DataPDC setting.
                If Not ckNonAggDataPDC.Checked Then
                    'Ripristino il valore di default delle data pdc
                    edDataPDC.Text = NTSCStr(NTSCDate(oMenu.GetSettingBus("BSTXIEDF", "RECENT", ".", "DataPDC", NTSCStr(NTSCDate(IntSetDate("01/01/1900"))), " ", NTSCStr(NTSCDate(IntSetDate("01/01/1900"))))))
                End If
            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 128230022698270107, "Esportazione PDC non avvenuta."))
            End If
        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Finally hides the progress display on every way out, including the early Exit Sub
            ' paths.
            StopProgress()
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the chart-of-accounts export, passing the BO and OR check boxes. A non-empty
    ''' strLogIedf after success means the export finished with warnings, and the log text is shown
    ''' to the user.
    ''' </summary>
    Public Overridable Sub cmdExpScad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpScad.Click
        Dim blnEsporta As Boolean
        Try
            If Not oApp.Batch AndAlso Trim(edExpScadFile.Text) = "" Then
                If Not SetFile(edExpScadFile.Text, "SCA") Then Exit Sub
                edExpScadFile.Text = oCleIedf.strFileName
            Else
                oCleIedf.strFileName = edExpScadFile.Text
            End If
            '
            blnEsporta = False
            If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 128230022698270007, "Procedere con l'esportazione scadenziario?")) = Windows.Forms.DialogResult.Yes Then blnEsporta = True
            If oApp.Batch Then blnEsporta = True
            If Not blnEsporta Then Exit Sub
            If oCleIedf.EsportaScadenziario(dsIedf, DittaCorrente, ckBO.Checked, ckOR.Checked) Then
                If oCleIedf.strLogIedf = "" Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 128230022698270008, "Esportazione scadenziario avvenuta correttamente."))
                Else
                    oApp.MsgBoxInfo(oApp.Tr(Me, 128230022698270019, "Esportazione scadenziario avvenuta con segnalazioni."))
                    ' In batch the warnings go to an error box. Interactively they are shown in
                    ' the modal FRMTXMSGB log form.
                    If oApp.Batch Then
                        oApp.MsgBoxErr(oCleIedf.strLogIedf)
                    Else
                        Dim frmLogs As FRMTXMSGB = Nothing
                        frmLogs = NTSNewFormModal("FRMTXMSGB")
                        frmLogs.Init(oMenu, New CLE__CLDP(), DittaCorrente, Nothing)
                        frmLogs.mbLog.Text = oCleIedf.strLogIedf
                        frmLogs.ShowDialog()
                    End If
                End If
                edExpScadFile.Text = oCleIedf.strFileName
            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 128230022698270109, "Esportazione scadenziario non avvenuta."))
            End If
        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            StopProgress()
        End Try
    End Sub
    'Apro il FileDialog per selezionare il file di output
    Public Overridable Function SetFile(ByVal strPathAndFile As String, ByVal strTipoFile As String) As Boolean
        ' Returns True only when the dialog returns OK and CheckPathExists is true. The chosen
        ' name then goes to the entity's strFileName and to the RECENT key File plus the type, for
        ' example FilePDC. Cancel or an error leaves the Function's default False.
        Dim dlgSaveFile As New NTSSaveFileDialog
        Try
            dlgSaveFile.ShowHelp = False
            dlgSaveFile.Title = oApp.Tr(Me, 128571256152187552, "Esporta in")
            dlgSaveFile.DefaultExt = "TXT"
            dlgSaveFile.Filter = "File di testo (*.txt)|*.txt|Tutti i file (*.*)|*.*"

            ' No overwrite prompt, so picking an existing file is accepted without asking.
            dlgSaveFile.OverwritePrompt = False

            ' The path is wrapped in DirectoryInfo only to reach its parent folder. When that
            ' folder exists it seeds the dialog. Otherwise the default name is oApp.AscDir plus
            ' the type and .TXT; for example SCA gives SCA.TXT in that folder.
            If Not Trim(strPathAndFile) = "" Then
                Dim infoFile As IO.DirectoryInfo = Nothing
                infoFile = New IO.DirectoryInfo(strPathAndFile)
                If infoFile.Parent.Exists Then
                    dlgSaveFile.InitialDirectory = infoFile.Parent.FullName
                    dlgSaveFile.FileName = strPathAndFile
                Else
                    strPathAndFile = oApp.AscDir
                    AddDirSep(strPathAndFile)
                    strPathAndFile += strTipoFile + ".TXT"
                    dlgSaveFile.InitialDirectory = oApp.AscDir
                    dlgSaveFile.FileName = strPathAndFile
                End If
            Else
                strPathAndFile = oApp.AscDir
                AddDirSep(strPathAndFile)
                strPathAndFile += strTipoFile + ".TXT"
                dlgSaveFile.InitialDirectory = oApp.AscDir
                dlgSaveFile.FileName = strPathAndFile
            End If

            dlgSaveFile.oMenu = oMenu
            If dlgSaveFile.ShowDialog = Windows.Forms.DialogResult.OK And dlgSaveFile.CheckPathExists Then
                oMenu.SaveSettingBus("BSTXIEDF", "RECENT", ".", "File" + strTipoFile, dlgSaveFile.FileName, " ", "NS.", "...", "...")
                oCleIedf.strFileName = dlgSaveFile.FileName
                Return True
            End If

        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Disposal sits in Finally, so it runs after Return True and after an error as well.
            If Not dlgSaveFile Is Nothing Then
                dlgSaveFile.Dispose()
                dlgSaveFile = Nothing
            End If
        End Try
    End Function
    ''' <summary>
    ''' Imports a collection/payment file. The steps are: pick the file if none is set, reject files
    ''' with rows for another company, confirm, import into dsIedf, then review in FRMTXICPG. Only a
    ''' confirmed review archives the file and may launch the prima nota print.
    ''' </summary>
    Public Overridable Sub cmdFileIncPag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFileIncPag.Click
        Dim infoFileIncPag As IO.FileInfo
        Dim oForm As FRMTXICPG
        Dim oParams As CLE__CLDP
        Dim strStampaPath As String
        Try
            If Trim(edFileIncPag.Text) = "" Then
                If Not GetFileIncPag() Then Exit Sub
            End If
            ' CheckDittaFile and ImportaIncassiPagamenti read the name from the entity, so it is
            ' stored there before either call.
            oCleIedf.strFileName = edFileIncPag.Text
            '---
            infoFileIncPag = Nothing
            infoFileIncPag = New IO.FileInfo(oCleIedf.strFileName)
            '---
            If infoFileIncPag.Exists Then
                ' A file with any row for another company stops here, before the confirmation
                ' question.
                If Not oCleIedf.CheckDittaFile Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 128230022698270312, "Import incassi/pagamenti annullato, il file presenta righe con codice ditta diverso dalla corrente."))
                    Exit Sub
                End If
                If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 128230022698270009, "Procedere con l'import del file incassi/pagamenti selezionato?") & vbCrLf & oCleIedf.strFileName) = Windows.Forms.DialogResult.Yes Then
                    'Chiamo l'import del Incassi e pagamenti
                    If oCleIedf.ImportaIncassiPagamenti(DittaCorrente, dsIedf, ckStpn.Checked) Then

                        '
                        ' Mostro la form con il Dataset appena riempito e vedo se l'operatore ha confermato il caricamento
                        oForm = Nothing
                        oForm = NTSNewFormModal("FRMTXICPG")
                        oParams = New CLE__CLDP()
                        ' bPar1 starts False and is read back after ShowDialog as the review
                        ' form's confirmation flag.
                        oParams.bPar1 = False
                        oForm.Init(oMenu, oParams, DittaCorrente, Nothing)
                        ' The review form is given this form's entity and data set, not copies it
                        ' builds itself.
                        oForm.InitEntity(oCleIedf)
                        oForm.dsIcpg = Me.dsIedf
                        oForm.ShowDialog()
                        '
                        If oParams.bPar1 Then
                            ' Archive name = original path without its extension, then year,
                            ' month, day, hour, minute and second as 4+2+2+2+2+2 digits, then the
                            ' extension. For example C:\in\RITCOGE.txt becomes C:\in\RITCOGE
                            ' followed by 14 digits and .txt. CopyTo does not overwrite, so an
                            ' existing name with the same stamp raises an error.
                            strStampaPath = oCleIedf.strFileName.Substring(0, oCleIedf.strFileName.Length - infoFileIncPag.Extension.Length) & _
                                Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00") & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00") & _
                                infoFileIncPag.Extension
                            infoFileIncPag.CopyTo(strStampaPath)
                            ' Deleting the source means a second attempt on the remembered path
                            ' reports that the file does not exist.
                            infoFileIncPag.Delete()
                            '
                            oApp.MsgBoxInfo(oApp.Tr(Me, 128230022698270010, "Import incassi/pagamenti terminato correttamente."))
                            '
                            'Effettuo la stampa della prima nota se selezionata a form
                            If ckStpn.Checked Then
                                ' The print reuses oParams with the entity's company and the
                                ' widest date range in ctlPar1 and ctlPar2.
                                oParams.strNomProg = "BNTXIEDF"
                                oParams.strPar3 = oCleIedf.strDittaCorrente
                                oParams.ctlPar1 = New DateTime(1900, 1, 1)
                                oParams.ctlPar2 = New DateTime(2099, 12, 31)
                                oMenu.RunChild("SytaVan", "FRMCGSTPN", "", DittaCorrente, "", "BNCGSTPN", oParams, "", True, True)
                                oCleIedf.AggiornaOperatDopoStampa()
                            End If
                        Else
                            oApp.MsgBoxInfo(oApp.Tr(Me, 128230022698270011, "Import incassi/pagamenti annullato."))
                        End If
                    End If
                End If
            Else
                oApp.MsgBoxInfo(oApp.Tr(Me, 128230022698270012, "Il file selezionato non esiste."))
            End If
        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only on OK, putting the name in both the entity and edFileIncPag. A cancel, or
    ''' an error handled in the Catch, leaves the default False.
    ''' </summary>
    Public Overridable Function GetFileIncPag() As Boolean
        Dim dlgOpenFile As NTSOpenFileDialog
        Dim FileInfoName As IO.FileInfo
        Try
            dlgOpenFile = New NTSOpenFileDialog
            dlgOpenFile.Multiselect = False
            dlgOpenFile.ShowHelp = False
            dlgOpenFile.Title = oApp.Tr(Me, 128571256152187502, "File da acquisire")
            dlgOpenFile.DefaultExt = "TXT"
            dlgOpenFile.Filter = "File RITCOGE (RITCOGE*.txt)|RITCOGE*.txt|File di testo (*.txt)|*.txt|Tutti i file (*.*)|*.*"
            ' Starts in the current file's folder when that file exists, otherwise in oApp.AscDir.
            If Not Trim(edFileIncPag.Text) = "" Then
                FileInfoName = Nothing
                FileInfoName = New IO.FileInfo(edFileIncPag.Text)
                If FileInfoName.Exists Then
                    dlgOpenFile.InitialDirectory = FileInfoName.DirectoryName
                Else
                    dlgOpenFile.InitialDirectory = oApp.AscDir
                End If
            Else
                dlgOpenFile.InitialDirectory = oApp.AscDir
            End If

            dlgOpenFile.oMenu = oMenu
            If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                oCleIedf.strFileName = dlgOpenFile.FileName
                edFileIncPag.Text = dlgOpenFile.FileName
                dlgOpenFile.Dispose()
                dlgOpenFile = Nothing
                Return True
            End If
            dlgOpenFile.Dispose()
            dlgOpenFile = Nothing

        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Unpaid-item import. It builds a parameter set, checks the effects account and the unpaid
    ''' causal, and hands the processing to the FRMCGINSO child program. When the child reports
    ''' processed items, the file is archived with a timestamp as in the collection/payment import.
    ''' </summary>
    Public Overridable Sub cmdFileInso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFileInso.Click
        Dim infoFileInso As IO.FileInfo
        Dim oParams As CLE__CLDP
        Dim strStampaPath As String
        Dim oSR As StreamReader = Nothing

        Try

            If Trim(edFileInso.Text) = "" Then
                If Not GetFileInso() Then Exit Sub
            End If
            '
            oCleIedf.strFileNameInso = edFileInso.Text
            '
            infoFileInso = Nothing
            infoFileInso = New IO.FileInfo(oCleIedf.strFileNameInso)
            If infoFileInso.Exists Then
                If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 128230022698270013, "Procedere con l'import del file insoluti selezionato?") & vbCrLf & oCleIedf.strFileNameInso) = Windows.Forms.DialogResult.Yes Then
                    ' LeggiOpzioni is called before nContoBancaInso is read a few lines below.
                    oCleIedf.LeggiOpzioni()
                    oParams = New CLE__CLDP
                    oParams.strNomProg = "BNTXIEDF"
                    oParams.strPar1 = oCleIedf.strFileNameInso
                    oParams.bPar1 = False
                    ' The date and fiscal year (C or P) are passed only when a date was typed;
                    ' otherwise strPar4 and strPar5 stay unset.
                    If edDataInso.Text.Trim <> "" Then
                        oParams.strPar5 = edDataInso.Text
                        oParams.strPar4 = cbEscomp.SelectedValue
                    End If
                    ' The whole file is read to set the type code. dPar1 is 1 when the trimmed,
                    ' upper-cased content starts with IR, otherwise 2.
                    oSR = New StreamReader(oCleIedf.strFileNameInso)
                    If oSR.ReadToEnd.Trim.ToUpper.StartsWith("IR") Then
                        oParams.dPar1 = 1
                    Else
                        oParams.dPar1 = 2
                    End If
                    oSR.Close()
                    ' An .XML extension forces 1 whatever the content, so an XML file whose
                    ' content starts with a tag still gets 1.
                    If oCleIedf.strFileNameInso.Trim.ToUpper.EndsWith(".XML") Then
                        oParams.dPar1 = 1
                    End If
                    oParams.dPar2 = oCleIedf.nContoBancaInso
                    Dim nContoEffetti As Integer = 0
                    oCleIedf.LeggiContoEffetti(nContoEffetti)
                    ' A zero effects account stops the import before the child runs, with a
                    ' message.
                    If nContoEffetti = 0 Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 128230022698279315, "Conto effetti non rilevato in personalizzazioni contabilità generale."))
                        Exit Sub
                    Else
                        oParams.dPar3 = nContoEffetti
                    End If
                    Dim nCausaleInso As Integer = 0
                    oCleIedf.LeggiCausaleInsoluti(nCausaleInso)
                    ' A zero causal also stops the import. The causal code is only checked here
                    ' and is not copied into oParams.
                    If nCausaleInso = 0 Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 128230022698279319, "Causale insoluti non rilevata in personalizzazioni contabilità generale."))
                        Exit Sub
                    End If
                    oParams.strPar2 = "STDOCFIN"
                    oParams.strPar3 = oCleIedf.strDittaCorrente
                    ' RunChild gets the same oParams instance, so bPar1 read afterwards is the
                    ' value the child left there.
                    oMenu.RunChild("SytaVan", "FRMCGINSO", "Gestione insoluti", DittaCorrente, "", "BNCGINSO", oParams, "", True, False)
                    ' Effettuo la stampa della prima nota se selezionata a form
                    ' e se ho elaborato insoluti nella procedura
                    If oParams.bPar1 Then
                        ' Same timestamped archive naming as the collection/payment import,
                        ' applied to the unpaid file.
                        strStampaPath = oCleIedf.strFileNameInso.Substring(0, oCleIedf.strFileNameInso.Length - infoFileInso.Extension.Length) & _
                            Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00") & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00") & _
                            infoFileInso.Extension
                        infoFileInso.CopyTo(strStampaPath)
                        infoFileInso.Delete()
                        '
                        oApp.MsgBoxInfo(oApp.Tr(Me, 128230022698270014, "Import insoluti terminato correttamente."))
                        '
                        If ckStpnInso.Checked Then
                            ' strPar3 still holds the entity's company set above, so the print
                            ' receives it without resetting it.
                            oParams.strNomProg = "BNTXIEDF"
                            oParams.ctlPar1 = New DateTime(1900, 1, 1)
                            oParams.ctlPar2 = New DateTime(2099, 12, 31)
                            oMenu.RunChild("SytaVan", "FRMCGSTPN", "", DittaCorrente, "", "BNCGSTPN", oParams, "", True, True)
                            oCleIedf.AggiornaOperatDopoStampa()
                        End If
                    Else
                        oApp.MsgBoxInfo(oApp.Tr(Me, 128230022698270015, "Import insoluti annullato."))
                    End If
                End If
            Else
                oApp.MsgBoxInfo(oApp.Tr(Me, 128230022698270016, "Il file selezionato non esiste."))
            End If
        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' oSR is Nothing when the stream was never opened. The inner empty Catch absorbs that
            ' case and a second Close.
            Try
                'Chiudo lo stream se ancora aperto
                oSR.Close()
            Catch ex As Exception

            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Same start-folder rule as GetFileIncPag, with a filter that also offers SEPA RID .xml files.
    ''' </summary>
    Public Overridable Function GetFileInso() As Boolean
        Dim dlgOpenFile As NTSOpenFileDialog
        Dim FileInfoName As IO.FileInfo
        Try
            dlgOpenFile = New NTSOpenFileDialog
            dlgOpenFile.Multiselect = False
            dlgOpenFile.ShowHelp = False
            dlgOpenFile.Title = oApp.Tr(Me, 128571256152187500, "File da acquisire")
            dlgOpenFile.DefaultExt = "TXT"
            dlgOpenFile.Filter = "File di testo (*.txt)|*.txt|File SEPA RID (*.xml)|*.xml|Tutti i file (*.*)|*.*"
            If Not Trim(edFileInso.Text) = "" Then
                FileInfoName = Nothing
                FileInfoName = New IO.FileInfo(edFileInso.Text)
                If FileInfoName.Exists Then
                    dlgOpenFile.InitialDirectory = FileInfoName.DirectoryName
                Else
                    dlgOpenFile.InitialDirectory = oApp.AscDir
                End If
            Else
                dlgOpenFile.InitialDirectory = oApp.AscDir
            End If

            dlgOpenFile.oMenu = oMenu
            ' Success is judged by a non-empty FileName after the dialog closes, not by the dialog
            ' result.
            dlgOpenFile.ShowDialog()
            '---
            If Not Trim(dlgOpenFile.FileName) = "" Then
                '---
                oCleIedf.strFileNameInso = dlgOpenFile.FileName
                '--
                edFileInso.Text = dlgOpenFile.FileName
                dlgOpenFile.Dispose()
                dlgOpenFile = Nothing
                Return True
            End If
            dlgOpenFile.Dispose()
            dlgOpenFile = Nothing

        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function
    Public Overridable Sub optNewModPDC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNewModPDC.CheckedChanged
        Try
            ' Reacts only to optNewModPDC. When it is unchecked the date field is disabled
            ' directly; when it is checked, GctlSetVisEnab is called with False.
            If optNewModPDC.Checked = True Then
                GctlSetVisEnab(edDataPDC, False)
            Else
                edDataPDC.Enabled = False
            End If
        Catch ex As Exception
            GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub FRMTXIEDF_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Plain F5, with no Ctrl, Alt or Shift, opens the browser for the focused path field
            ' through Zoom and marks the key handled.
            If e.KeyCode = Windows.Forms.Keys.F5 And Not e.Control And Not e.Alt And Not e.Shift Then
                Call Me.Zoom()
                e.Handled = True
            End If
        Catch ex As Exception
            GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Each path field has its own browser: open dialogs for the two import files, and save dialogs
    ''' with type PDC or SCA for the two exports. The export fields change only when SetFile returns
    ''' True.
    ''' </summary>
    Public Overridable Sub Zoom()
        Try
            'Apertura File
            If edFileIncPag.Focused Then Call Me.GetFileIncPag()
            If edFileInso.Focused Then Call Me.GetFileInso()
            'SAlva File
            If edExpPDCFile.Focused Then
                If Me.SetFile(edExpPDCFile.Text, "PDC") Then edExpPDCFile.Text = oCleIedf.strFileName
            End If
            If edExpScadFile.Focused Then
                If Me.SetFile(edExpScadFile.Text, "SCA") Then edExpScadFile.Text = oCleIedf.strFileName
            End If
        Catch ex As Exception
            GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub StopProgress()
        Try
            ' Batch runs leave the progress controls untouched.
            If oApp.Batch Then Exit Sub
            pbProgProgressBar.Visible = False
            lbElabora.Text = oApp.Tr(Me, 128230022698272327, "Nessuna elaborazione in corso.")
        Catch ex As Exception
            GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the bar to 0 with the event value as the maximum and shows it. Refresh repaints at
    ''' once while the entity's long call is still running.
    ''' </summary>
    Public Overridable Sub StarProgress(ByVal nValue As Integer)
        Try
            If oApp.Batch Then Exit Sub
            Me.lbElabora.Text = oApp.Tr(Me, 128230022698270827, "Elaborazione in corso...")
            Me.pbProgProgressBar.Visible = True
            Me.pbProgProgressBar.Value = 0
            Me.pbProgProgressBar.Minimum = 0
            Me.pbProgProgressBar.Maximum = nValue
            Me.Refresh()
        Catch ex As Exception
            GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub StepProgress(ByVal nValue As Integer)
        Try
            If oApp.Batch Then Exit Sub
            ' Sets the absolute position, not an increment. A step message of 40 after a start of
            ' 200 shows the bar one fifth full.
            Me.pbProgProgressBar.Value = nValue
            Me.Refresh()
        Catch ex As Exception
            GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub tlbOpzioni_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOpzioni.ItemClick
        Dim oFrmOpzi As FRMTXOPZI
        Try
            oFrmOpzi = Nothing
            oFrmOpzi = NTSNewFormModal("FRMTXOPZI")
            oFrmOpzi.Init(oMenu, Nothing, DittaCorrente, Nothing)
            ' The options form is given this form's entity instance rather than a new one.
            oFrmOpzi.oCleIedf = oCleIedf
            oFrmOpzi.ShowDialog()
        Catch ex As Exception
            GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Only for users with group code 0, as the refusal message says. FRMTXSCHE answers S in
    ''' strPar1 and/or strPar2 to choose the chart-of-accounts block, the schedule block or both.
    ''' BNTXIEDF.BUB in oApp.AscDir then receives key=value lines in the format Load's batch replay
    ''' reads.
    ''' </summary>
    Public Overridable Sub tlbGeneraBUB_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGeneraBUB.ItemClick
        Dim oFormSCHE As FRMTXSCHE
        Dim oParams As CLE__CLDP
        Dim oSW As StreamWriter

        Try
            Call ValidaLastControl()

            If oApp.User.CodGruppo = 0 Then
                oFormSCHE = Nothing
                oFormSCHE = NTSNewFormModal("FRMTXSCHE")
                oParams = New CLE__CLDP
                oFormSCHE.Init(oMenu, oParams, DittaCorrente, Nothing)
                oFormSCHE.ShowDialog()

                If oParams.strPar1 = "S" Or oParams.strPar2 = "S" Then
                    ' An existing file is replaced only after a confirmation whose default button
                    ' is No.
                    If File.Exists(oApp.AscDir + "\BNTXIEDF.BUB") Then
                        If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129681712893159239, "Esiste già un file con nome |" & oApp.AscDir & "\BNTXIEDF.BUB|: sovrascriverlo?")) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                    ' The False argument opens the writer in overwrite mode, so the file holds
                    ' only the lines written below.
                    oSW = New StreamWriter(oApp.AscDir + "\BNTXIEDF.BUB", False)

                    If oParams.strPar1 = "S" Then
                        ' IIf returns Object, hence ToString. The -1/0 pair matches the replay in
                        ' Load, which treats only -1 as checked.
                        oSW.WriteLine("optAllPDC=" & IIf(optAllPDC.Checked, "-1", "0").ToString())
                        oSW.WriteLine("optNewModPDC=" & IIf(optNewModPDC.Checked, "-1", "0").ToString())
                        oSW.WriteLine("edDataPDC=" & edDataPDC.Text)
                        oSW.WriteLine("ckNonAggDataPDC=" & IIf(ckNonAggDataPDC.Checked, "-1", "0").ToString())
                        oSW.WriteLine("edExpPDCFile=" & edExpPDCFile.Text)
                    End If
                    If oParams.strPar2 = "S" Then
                        oSW.WriteLine("ckOR=" & IIf(ckOR.Checked, "-1", "0").ToString())
                        oSW.WriteLine("ckBO=" & IIf(ckBO.Checked, "-1", "0").ToString())
                        oSW.WriteLine("edExpScadFile=" & edExpScadFile.Text)
                    End If
                    oSW.Flush()
                    oSW.Close()
                    oApp.MsgBoxInfo(oApp.Tr(Me, 128744371685129000, "Creato file |" & oApp.AscDir + "\BNTXIEDF.BUB| correttamente"))
                End If

            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 128230522698272327, "Funzione disponibile solo ad utenti amministratori."))
            End If
        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
End Class
