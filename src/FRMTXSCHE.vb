' Shows a child form with two export checkboxes and hands the user's choice back through the
' caller's parameter object. Init must run first: it stores the menu, application, parameters and
' company, then builds the controls. Load then binds each checkbox to "S"/"N" values and applies
' script hooks and rules. Confirm writes "S" for each ticked box into strPar1/strPar2, and Cancel
' writes "N" to both; each then closes the form.
Imports Microsoft.VisualBasic
Imports SytaVan.CLE__STD
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLDR

Partial Public Class FRMTXSCHE
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' Shared with the caller, which reads strPar1 and strPar2 after the form closes.
    ''' </summary>
    Public oCallParams As CLE__CLDP

    Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        Me.oMenu = Menu
        Me.oApp = Me.oMenu.App
        '
        Me.oCallParams = Param
        '
        If Ditta <> "" Then
            Me.DittaCorrente = Ditta
        Else
            Me.DittaCorrente = Me.oApp.Ditta
        End If
        Me.GctlTipoDoc = ""
        '
        Me.InitializeComponent()
        '
        Me.MinimumSize = Me.Size

        Return True
    End Function
    Public Overridable Sub InitControls()
        Me.InitControlsBeginEndInit(Me, False)
        Try

            Me.ckExportPDC.NTSSetParam(Me.oMenu, "Esporta piano dei conti", "S", "N")
            Me.ckExportSCA.NTSSetParam(Me.oMenu, "Esporta scadenze", "S", "N")

            Me.NTSScriptExec("InitControls", Me, Nothing)

        Catch Err As System.Exception
            Dim ErrString As String = SytaVan.CLN__STD.GestError(Err, Me, "", Me.oApp.InfoError, Me.oApp.ErrorLogFile, True)
        End Try
        ' Paired with the False call above; it still runs when setup throws, because the Catch
        ' handles the error.
        Me.InitControlsBeginEndInit(Me, True)
    End Sub

    Public Overridable Sub FRMTXSCHE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.InitControls()
            Me.GctlSetRoules()

        Catch Err As System.Exception
            Dim ErrString As String = SytaVan.CLN__STD.GestError(Err, Me, "", Me.oApp.InfoError, Me.oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConferma.Click
        Try
            ' An unticked box leaves strPar1 unchanged rather than setting "N", so any value the
            ' caller set beforehand survives.
            If ckExportPDC.Checked Then
                oCallParams.strPar1 = "S"
            End If

            If ckExportSCA.Checked Then
                oCallParams.strPar2 = "S"
            End If

            Me.Close()
        Catch Err As System.Exception
            Dim ErrString As String = SytaVan.CLN__STD.GestError(Err, Me, "", Me.oApp.InfoError, Me.oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            ' Cancel sets both values to "N" whatever the checkboxes show.
            oCallParams.strPar1 = "N"
            oCallParams.strPar2 = "N"
            Me.Close()
        Catch Err As System.Exception
            Dim ErrString As String = SytaVan.CLN__STD.GestError(Err, Me, "", Me.oApp.InfoError, Me.oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
