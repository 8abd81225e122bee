Imports System.IO
Imports SytaVan.CLN__STD

''' <summary>
''' Entity of the DocFinance bridge: options, exports of the chart of accounts and of the due dates,
''' import of collections and payments into the ledger.
''' </summary>
Public Class CLETXIEDF
    Inherits CLE__BASE

    Public strFileName As String = ""
    Public strFileNameInso As String = ""
    Public strDittaCorrente As String = ""
    Public strLogIedf As String = ""

    'Dati ditta
    Public bCa As Boolean
    Public bCa2 As Boolean
    Public bGestRID As Boolean
    Public nIvaDiff As Integer = -1
    Public strSellIvaDiffMan As String = ""

    'Opzioni
    Public nContoAutonomi As Integer
    Public nContoProvvigioni As Integer
    Public bGestRIDSEPA As Boolean
    Public bRiportaDescrScadenSuNote As Boolean
    Public strContoEffetti As String = "No"
    Public strContoEffettiNote As String = ""
    Public nCausaleIvaEsigibilitàDifferita As Integer
    Public nContoStornoIvaEsigibilitaDifferita As Integer
    Public nCommessaAutoCA As Integer
    Public bContoTransitoRitenute As Boolean
    Public nContoTransitoRitenuteAutonomi As Integer
    Public nContoTransitoRitenuteProvvigioni As Integer
    Public nContoBancaInso As Integer
    Public bEsportaNumCommessa As Boolean

    Public Overridable Sub InitExt(ByVal strDitta As String)
    End Sub
    Public Overridable Sub LeggiOpzioni()
    End Sub
    Public Overridable Sub LeggiContoEffetti(ByRef nConto As Integer)
    End Sub
    Public Overridable Sub LeggiCausaleInsoluti(ByRef nCausale As Integer)
    End Sub
    Public Overridable Function EsportaPDC(ByRef ds As DataSet, ByVal strDitta As String, ByVal bAll As Boolean, ByVal bNonAgg As Boolean, ByVal dData As Date) As Boolean
    End Function
    Public Overridable Function EsportaScadenziario(ByRef ds As DataSet, ByVal strDitta As String, ByVal bBO As Boolean, ByVal bOR As Boolean) As Boolean
    End Function
    Public Overridable Function CheckDittaFile() As Boolean
    End Function
    Public Overridable Function ImportaIncassiPagamenti(ByVal strDitta As String, ByRef ds As DataSet, ByVal bStampa As Boolean) As Boolean
    End Function
    Public Overridable Sub AggiornaOperatDopoStampa()
    End Sub
    Public Overridable Function SalvaDatiImportati(ByVal strDitta As String, ByRef ds As DataSet) As Boolean
    End Function
    Public Overridable Function ControllaDateCompEconomica(ByVal dr As DataRow) As Boolean
    End Function
    Public Overridable Function ControllaSeRigaConCADCCompilata(ByVal dr As DataRow) As Boolean
    End Function
    Public Overridable Function ControllaImportoFraCgCa(ByVal dr As DataRow) As Boolean
    End Function
    Public Overridable Function ControllaDateCompentenzaSeUgualiFraCgCa(ByVal dr As DataRow) As Boolean
    End Function
    Public Overridable Sub RitenutePag(ByVal nConto As Integer, ByVal strDesConto As String, ByVal nTipo As Integer, ByVal nRiga As Integer, ByVal dImporto As Decimal,
                                      ByVal strDarave As String, ByVal bNotaCred As Boolean, ByVal dr As DataRow, ByVal b1 As Boolean, ByVal b2 As Boolean,
                                      ByVal strDatreg As String, ByVal nNumreg As Integer, ByVal str As String)
    End Sub
    Public Overridable Sub IncassoIvaDiff(ByVal nConto As Integer, ByVal strDesConto As String, ByVal nRiga As Integer, ByVal dImporto As Decimal,
                                          ByVal strDarave As String, ByVal bNotaCred As Boolean, ByVal dr As DataRow, ByVal b1 As Boolean, ByVal o As Object)
    End Sub
    Public Overridable Sub CreaScadenzaFittizia(ByVal dr As DataRow)
    End Sub
End Class
