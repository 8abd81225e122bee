Imports SytaVan.CLN__STD

''' <summary>Withholding detail of a payment line: the amounts withheld, editable; whatever way the
''' window closes, dTotRitenut, dTotAltriprev and dTotPrritenutper hold the totals that stand.</summary>
Public Class FRMTXPEFT
    Inherits FRM__CHIL
    Public oCallParams As CLE__CLDP
    Public oclePrin As CLETXIEDF
    Public bIsFattura As Boolean
    ''' <summary>
    ''' strDatreg, lNumeroReg, nPnRiga and ds must be set before the form loads, because Load uses
    ''' them to pick this line's rows from ds.Tables("RITENUT").
    ''' </summary>
    Public strDatreg As String = ""
    Public lNumeroReg As Integer
    Public nPnRiga As Integer
    Public strDesconto As String = ""
    Public ds As DataSet
    ''' <summary>
    ''' These totals are recomputed by Totali at Load and again on Ok. After Annulla they keep the
    ''' values computed at Load.
    ''' </summary>
    Public dTotRitenut As Decimal
    Public dTotAltriprev As Decimal
    Public dTotPrritenutper As Decimal
    ''' <summary>
    ''' Holds a Clone of RITENUT filled with imported copies, so grid edits change these rows and
    ''' not the rows of ds.
    ''' </summary>
    Public dtRite As DataTable

    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param
        ' An empty Ditta falls back to the application's current company.
        DittaCorrente = If(Ditta <> "", Ditta, oApp.Ditta)
        GctlTipoDoc = ""
        InitializeComponent()
        ' Set after InitializeComponent, so the designed size becomes the smallest size the window
        ' can be resized to.
        Me.MinimumSize = Me.Size
        Return True
    End Function

    Public Overridable Sub InitControls()
        InitControlsBeginEndInit(Me, False)
        Try
            grvRite.NTSSetParam(oMenu, oApp.Tr(Me, 128230022698279601, "Ritenute del pagamento"))
            rt_importo.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022698279602, "Ritenuta"), "#,##0.00", 15)
            rt_altriprev.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022698279603, "Altri contributi previdenziali"), "#,##0.00", 15)
            rt_prritper.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022698279604, "Contributo prev. a carico percipiente"), "#,##0.00", 15)
            ' The user can only edit the existing withholding rows. Inserting and deleting rows is
            ' blocked, and every column is enabled.
            grvRite.NTSAllowInsert = False
            grvRite.NTSAllowDelete = False
            For Each cCol As NTSGridColumn In grvRite.Columns
                cCol.Enabled = True
            Next
            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        InitControlsBeginEndInit(Me, True)
    End Sub

    ''' <summary>A working copy of the line's withholding rows of ds, so that Annulla leaves them as
    ''' they were.</summary>
    Public Overridable Sub FRMTXPEFT_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            InitControls()
            lbDesconto.Text = strDesconto
            lbRegistrazione.Text = oApp.Tr(Me, 128230022698279605, "Registrazione |" & lNumeroReg & "| del |" & strDatreg & "| riga |" & nPnRiga & "|")
            dtRite = ds.Tables("RITENUT").Clone
            For Each dr As DataRow In ds.Tables("RITENUT").Select("rt_datreg = " & CDataSQL(strDatreg) & " AND rt_numreg = " & lNumeroReg & " AND rt_riga = " & nPnRiga)
                dtRite.ImportRow(dr)
            Next
            ' Totals are computed before the grid is bound, so they match the loaded rows even if
            ' the window closes at once.
            Totali()
            grRite.DataSource = dtRite
            GctlSetRoules()
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Private Sub Totali()
        ' Resetting to zero first means repeated calls do not accumulate. Each row adds its three
        ' amounts to the matching total.
        dTotRitenut = 0 : dTotAltriprev = 0 : dTotPrritenutper = 0
        For Each dr As DataRow In dtRite.Rows
            dTotRitenut += NTSCDec(dr!rt_importo)
            dTotAltriprev += NTSCDec(dr!rt_altriprev)
            dTotPrritenutper += NTSCDec(dr!rt_prritper)
        Next
    End Sub

    Public Overridable Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        ' Commits the cell still being edited into dtRite before Totali. Otherwise the value just
        ' typed would be left out of the totals.
        grRite.EndEdit()
        BindingContext(dtRite).EndCurrentEdit()
        Totali()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Totali is not called here, so the totals keep the values from Load.
    ''' </summary>
    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAnnulla.Click
        Me.Close()
    End Sub
End Class
