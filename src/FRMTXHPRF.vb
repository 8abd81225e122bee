''' <summary>Picker of the open invoices of an account: withholding ("R") or deferred VAT ("I").</summary>
Public Class FRMTXHPRF
    Inherits FRM__CHIL
    Public oCallParams As CLE__CLDP
    Public strTipork As String = ""
    Public ds As DataSet
    Public dImporto As Decimal
    Public bIsNotaCred As Boolean
    Public bIsregIva As Boolean
    Public bOk As Boolean
    Public strDatreg As String = ""
    Public lNumreg As Integer
    Public lRigareg As Integer
    Public lProgr As Integer
    Public lbConto As New NTSLabel
    Public lbDesconto As New NTSLabel

    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param
        DittaCorrente = If(Ditta <> "", Ditta, oApp.Ditta)
        Return True
    End Function
End Class
