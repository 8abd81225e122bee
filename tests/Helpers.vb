Imports System.Globalization

''' <summary>Opens the programs as the host does, on a fresh demo database and folder.</summary>
Public Module Helpers
    Public ReadOnly Property Cartella As String = Path.Combine(Path.GetTempPath(), "sytavan-tests")

    ''' <summary>Reloads the host's schema and demo set, and empties the working folder.</summary>
    Private ReadOnly lstTimer As New List(Of Timer)
    ''' <summary>The error that an answer to a window raised, if any.</summary>
    Public ErroreRisposta As Exception

    Public Sub Reset()
        For Each tm As Timer In lstTimer
            tm.Dispose()
        Next
        lstTimer.Clear()
        ErroreRisposta = Nothing
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo("it-IT")
        Dim strDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "db")
        Using cn As Common.DbConnection = HostDb.OpenConnection()
            HostDb.Execute(cn, Nothing, File.ReadAllText(Path.Combine(strDir, "schema.sql")) & File.ReadAllText(Path.Combine(strDir, "demo.sql")))
        End Using
        If Directory.Exists(Cartella) Then Directory.Delete(Cartella, True)
    End Sub

    Public Function NuovaApp(ByVal strDitta As String, Optional ByVal strUser As String = "admin") As CLE__APP
        Return New CLE__APP(strDitta, strUser, Cartella) With {.Batch = True}
    End Function

    ''' <summary>FRMTXIEDF opened by the host's menu for the company (batch: dialogs take their default).</summary>
    Public Function Apri(ByVal oApp As CLE__APP) As FRMTXIEDF
        Dim oMenu As New CLE__MENU(oApp)
        Return CType(oMenu.RunChild("SytaVan", "FRMTXIEDF", "", oApp.Ditta, "", "BNTXIEDF", New CLE__CLDP, "", False, False), FRMTXIEDF)
    End Function

    ''' <summary>Answers the next modal window of type T that opens, with the action given.</summary>
    Public Sub Rispondi(Of T As Form)(ByVal azione As Action(Of T))
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If TypeOf f Is T AndAlso f.Visible AndAlso f.Modal Then
                                        tm.Stop()
                                        tm.Dispose()
                                        Try
                                            azione(CType(f, T))
                                        Catch ex As Exception
                                            ErroreRisposta = ex
                                            f.Close()
                                        End Try
                                        Exit For
                                    End If
                                Next
                            End Sub
        lstTimer.Add(tm)
        tm.Start()
    End Sub

    ''' <summary>Imports the file of frm's field through cmdFileIncPag; the preview FRMTXICPG gets the action.</summary>
    Public Sub Anteprima(ByVal frm As FRMTXIEDF, ByVal azione As Action(Of FRMTXICPG))
        Rispondi(Of FRMTXICPG)(azione)
        frm.cmdFileIncPag_Click(Nothing, Nothing)
        frm.Close()
        If ErroreRisposta IsNot Nothing Then Throw ErroreRisposta
    End Sub

    ''' <summary>Focuses the preview's grid row n, as a user's click does, and returns it.</summary>
    Public Function Riga(ByVal f As FRMTXICPG, ByVal n As Integer) As DataRow
        f.ActiveControl = f.grPngr
        f.grPngr.CurrentCell = f.grPngr.Rows(n).Cells(0)
        Return f.grvPngr.NTSGetCurrentDataRow
    End Function

    ''' <summary>The first value that the query returns.</summary>
    Public Function Valore(ByVal strSql As String) As Object
        Return HostDb.Query(strSql).Rows(0)(0)
    End Function

    Public Function Log(ByVal oApp As CLE__APP) As String
        Return If(File.Exists(oApp.ErrorLogFile), File.ReadAllText(oApp.ErrorLogFile), "")
    End Function
End Module
