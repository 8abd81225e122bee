''' <summary>Withholding detail of a payment.</summary>
Public Class FRMTXPEFT
    Inherits FRM__CHIL
    Public oCallParams As CLE__CLDP
    Public oclePrin As CLETXIEDF
    Public bIsFattura As Boolean
    Public strDatreg As String = ""
    Public lNumeroReg As Integer
    Public nPnRiga As Integer
    Public strDesconto As String = ""
    Public ds As DataSet
    Public dTotRitenut As Decimal
    Public dTotAltriprev As Decimal
    Public dTotPrritenutper As Decimal

    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param
        DittaCorrente = If(Ditta <> "", Ditta, oApp.Ditta)
        Return True
    End Function
End Class
