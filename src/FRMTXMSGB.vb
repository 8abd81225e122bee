' A child form that, once Init has stored its menu and call parameters, sets up the log control
' and runs the "InitControls" script hook on load, passing any exception to GestError.
Imports System.Windows.Forms
Imports SytaVan.CLN__STD

Public Class FRMTXMSGB
	Inherits FRM__CHIL

	Public oCallParams As CLE__CLDP
	Public dcRite As New BindingSource
	Public oCleIedf As CLETXIEDF

	''' <summary>
	''' Init must run before the form loads, because InitControls relies on oMenu and oApp. An empty
	''' Ditta falls back to the application's current company.
	''' </summary>
	Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, _
				   Optional ByVal Ditta As String = "", _
				   Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean ' imposta caption e dimensioni

		oMenu = Menu : oApp = oMenu.App
		oCallParams = Param

		If Ditta <> "" Then
			DittaCorrente = Ditta
		Else
			DittaCorrente = oApp.Ditta
		End If

		GctlTipoDoc = ""
		InitializeComponent()

		' Taken after InitializeComponent, so the form cannot be shrunk below its designed size.
		Me.MinimumSize = Me.Size

		Return True
	End Function

	Public Overridable Sub InitControls()

		InitControlsBeginEndInit(Me, False)

		' The error is caught here so the closing InitControlsBeginEndInit call below still runs.
		Try

			mbLog.NTSSetParam(oMenu, oApp.Tr(Me, 128230022698272402, "messaggi di log elaborazione"), 0, True)

			NTSScriptExec("InitControls", Me, Nothing)

		Catch er As Exception
			GestError(er, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
		End Try

		InitControlsBeginEndInit(Me, True)

	End Sub

	Public Overridable Sub FRMTXMSGB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try

			Me.InitControls()

			' Runs after InitControls, once the controls are set up.
			GctlSetRoules()

		Catch er As Exception
			GestError(er, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
		End Try
	End Sub


End Class
