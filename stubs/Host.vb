' Stand-in for the ERP host (its menu, application object, base form, base entity, common
' functions and database): a plain replacement with only the members that the module calls.
' The host's other programs (journal print, unpaid items, analytic detail) are one plain window.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports Npgsql

Namespace SytaVan

    ''' <summary>The host's database: the connection string is the setting SYTAVAN_DB (environment),
    ''' by default the local PostgreSQL server.</summary>
    Public Module HostDb
        Public Function ConnectionString() As String
            Dim str As String = Environment.GetEnvironmentVariable("SYTAVAN_DB")
            If String.IsNullOrEmpty(str) Then str = "Host=localhost;Port=5432;Database=sytavan;Username=sytavan;Password=sytavan"
            Return str
        End Function

        Public Function OpenConnection() As Common.DbConnection
            Dim cn As New NpgsqlConnection(ConnectionString())
            cn.Open()
            Return cn
        End Function

        ''' <summary>Runs a query whose values are given as @p0, @p1, ...</summary>
        Public Function Query(ByVal strSql As String, ParamArray vPar() As Object) As DataTable
            Using cn As Common.DbConnection = OpenConnection()
                Return Query(cn, Nothing, strSql, vPar)
            End Using
        End Function

        Public Function Query(ByVal cn As Common.DbConnection, ByVal tr As Common.DbTransaction, ByVal strSql As String, ParamArray vPar() As Object) As DataTable
            Using cmd As Common.DbCommand = MakeCommand(cn, tr, strSql, vPar)
                Dim dt As New DataTable
                Using rd As Common.DbDataReader = cmd.ExecuteReader()
                    dt.Load(rd)
                End Using
                Return dt
            End Using
        End Function

        Public Function Execute(ByVal cn As Common.DbConnection, ByVal tr As Common.DbTransaction, ByVal strSql As String, ParamArray vPar() As Object) As Integer
            Using cmd As Common.DbCommand = MakeCommand(cn, tr, strSql, vPar)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Private Function MakeCommand(ByVal cn As Common.DbConnection, ByVal tr As Common.DbTransaction, ByVal strSql As String, ByVal vPar() As Object) As Common.DbCommand
            Dim cmd As Common.DbCommand = cn.CreateCommand()
            cmd.CommandText = strSql
            cmd.Transaction = tr
            For i As Integer = 0 To vPar.Length - 1
                Dim p As Common.DbParameter = cmd.CreateParameter()
                p.ParameterName = "p" & i
                p.Value = If(vPar(i), DBNull.Value)
                cmd.Parameters.Add(p)
            Next
            Return cmd
        End Function

        Public Function GetSetting(ByVal strProg As String, ByVal strSez As String, ByVal strSotto As String, ByVal strKey As String, ByVal strDefault As String) As String
            Dim dt As DataTable = Query("SELECT valore FROM settbus WHERE prog=@p0 AND sezione=@p1 AND sottosez=@p2 AND chiave=@p3", strProg, strSez, strSotto, strKey)
            If dt.Rows.Count = 0 Then Return strDefault
            Return CLN__STD.NTSCStr(dt.Rows(0)(0))
        End Function

        Public Sub SaveSetting(ByVal strProg As String, ByVal strSez As String, ByVal strSotto As String, ByVal strKey As String, ByVal strValue As String)
            Using cn As Common.DbConnection = OpenConnection()
                Execute(cn, Nothing, "INSERT INTO settbus (prog, sezione, sottosez, chiave, valore) VALUES (@p0,@p1,@p2,@p3,@p4) " &
                        "ON CONFLICT (prog, sezione, sottosez, chiave) DO UPDATE SET valore = EXCLUDED.valore", strProg, strSez, strSotto, strKey, If(strValue, ""))
            End Using
        End Sub
    End Module

    Public Class NTSEventArgs
        Inherits EventArgs
        Public TipoEvento As String = ""
        Public Message As String = ""
        Public RetValue As String = ""
        Public Sub New(ByVal strTipo As String, ByVal strMessage As String)
            TipoEvento = strTipo
            Message = strMessage
        End Sub
    End Class

    ''' <summary>Parameters handed between programs.</summary>
    Public Class CLE__CLDP
        Public strNomProg As String = ""
        Public strPar1 As String = ""
        Public strPar2 As String = ""
        Public strPar3 As String = ""
        Public strPar4 As String = ""
        Public strPar5 As String = ""
        Public strParam As String = ""
        Public strOpen As String = ""
        Public Ditta As String = ""
        Public bPar1 As Boolean
        Public bPar2 As Boolean
        Public dPar1 As Decimal
        Public dPar2 As Decimal
        Public dPar3 As Decimal
        Public dPar4 As Decimal
        Public dPar5 As Decimal
        Public ctlPar1 As Object
        Public ctlPar2 As Object
        Public ctlPar3 As Object
        Public ctlPar4 As Object
        Public ctlPar5 As Object
    End Class

    Public Class CLE__EVNT
    End Class

    Public Class CLE__USER
        Public Nome As String = ""
        Public CodGruppo As Integer
    End Class

    ''' <summary>The application: company, user, folders, error log, batch mode and messages.</summary>
    Public Class CLE__APP
        Friend Shared Corrente As CLE__APP
        Public Ditta As String = ""
        Public User As New CLE__USER
        Public AscDir As String = ""
        Public ChildImageDir As String = ""
        Public ServerDir As String = ""
        Public NetDir As String = ""
        Public ErrorLogFile As String = ""
        Public InfoError As String = ""
        Public Batch As Boolean
        Public AvvioProgrammaParametri As String = ""
        Public FormatImporti As String = "#,##0.00"

        Public Sub New(ByVal strDitta As String, ByVal strUser As String, ByVal strBaseDir As String)
            Ditta = strDitta
            User.Nome = strUser
            Dim dt As DataTable = HostDb.Query("SELECT codgruppo FROM tabuser WHERE opnome=@p0", strUser)
            User.CodGruppo = If(dt.Rows.Count > 0, CLN__STD.NTSCInt(dt.Rows(0)(0)), 99)
            AscDir = Path.Combine(strBaseDir, "asc")
            ChildImageDir = Path.Combine(strBaseDir, "images")
            ServerDir = strBaseDir
            NetDir = strBaseDir
            Directory.CreateDirectory(AscDir)
            ErrorLogFile = Path.Combine(AscDir, "errori.log")
            Corrente = Me
        End Sub

        ''' <summary>The text with its '|' markers removed.</summary>
        Public Function Tr(ByVal oForm As Object, ByVal lId As Long, ByVal strText As String) As String
            Return strText.Replace("|", "")
        End Function

        Public Sub WriteLog(ByVal strText As String)
            Try
                File.AppendAllText(ErrorLogFile, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & strText & Environment.NewLine)
            Catch
            End Try
        End Sub

        Private Function Box(ByVal strText As String, ByVal btn As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal defBtn As MessageBoxDefaultButton, ByVal resDefault As DialogResult) As DialogResult
            If Batch Then
                WriteLog(strText)
                Return resDefault
            End If
            Return MessageBox.Show(strText, "", btn, icon, defBtn)
        End Function

        Public Sub MsgBoxErr(ByVal strText As String)
            Box(strText, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, DialogResult.OK)
        End Sub
        Public Sub MsgBoxInfo(ByVal strText As String)
            Box(strText, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, DialogResult.OK)
        End Sub
        Public Function MsgBoxInfoYesNo_DefYes(ByVal strText As String) As DialogResult
            Return Box(strText, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, DialogResult.Yes)
        End Function
        Public Overridable Function MsgBoxInfoYesNo_DefNo(ByVal strText As String) As DialogResult
            Return Box(strText, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, DialogResult.No)
        End Function
    End Class

    ''' <summary>Common functions of the host.</summary>
    Public Module CLN__STD
        Private ReadOnly ciIt As CultureInfo = CultureInfo.GetCultureInfo("it-IT")

        Public Function GestError(ByVal ex As Exception, ByVal oForm As Object, Optional ByVal strInfo As String = "", Optional ByVal strInfoError As String = "", Optional ByVal strLogFile As String = "", Optional ByVal bShow As Boolean = True) As String
            Dim strErr As String = ex.Message
            Dim oApp As CLE__APP = CLE__APP.Corrente
            If oApp IsNot Nothing Then
                oApp.WriteLog(If(oForm Is Nothing, "", oForm.GetType.Name & ": ") & ex.ToString)
                If bShow AndAlso Not oApp.Batch Then MessageBox.Show(strErr, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return strErr
        End Function

        Public Function NTSCStr(ByVal o As Object) As String
            If o Is Nothing OrElse IsDBNull(o) Then Return ""
            If TypeOf o Is Date Then
                Dim d As Date = CDate(o)
                If d.TimeOfDay = TimeSpan.Zero Then Return d.ToString("dd/MM/yyyy", ciIt)
                Return d.ToString("dd/MM/yyyy HH:mm:ss", ciIt)
            End If
            If TypeOf o Is Decimal OrElse TypeOf o Is Double OrElse TypeOf o Is Single Then Return Convert.ToString(o, ciIt)
            Return o.ToString
        End Function

        Public Function NTSCDec(ByVal o As Object) As Decimal
            If o Is Nothing OrElse IsDBNull(o) Then Return 0
            If TypeOf o Is String Then
                Dim d As Decimal
                If Decimal.TryParse(CStr(o), NumberStyles.Any, ciIt, d) Then Return d
                Return 0
            End If
            If TypeOf o Is Boolean Then Return If(CBool(o), -1, 0)
            Try
                Return Convert.ToDecimal(o, ciIt)
            Catch
                Return 0
            End Try
        End Function

        Public Function NTSCInt(ByVal o As Object) As Integer
            Return CInt(Math.Truncate(NTSCDec(o)))
        End Function

        ''' <summary>A date, or 01/01/1900 where there is none.</summary>
        Public Function NTSCDate(ByVal o As Object) As Date
            If TypeOf o Is Date Then Return CDate(o)
            Dim d As Date
            Dim str As String = NTSCStr(o).Trim
            If Date.TryParse(str, ciIt, DateTimeStyles.None, d) Then Return d
            Return New Date(1900, 1, 1)
        End Function

        Public Function IntSetDate(ByVal strDate As String) As Date
            Return NTSCDate(strDate)
        End Function

        ''' <summary>A literal for DataTable.Select.</summary>
        Public Function CStrSQL(ByVal o As Object) As String
            If TypeOf o Is Date Then Return CDataSQL(o)
            Return "'" & NTSCStr(o).Replace("'", "''") & "'"
        End Function

        Public Function CDataSQL(ByVal o As Object) As String
            Return "#" & NTSCDate(o).ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & "#"
        End Function

        Public Sub AddDirSep(ByRef strDir As String)
            If Not strDir.EndsWith("\") AndAlso Not strDir.EndsWith("/") Then strDir &= "\"
        End Sub

        ''' <summary>Creates the entity named by the naming rule BE... -> CLE... from the loaded modules.</summary>
        Public Function NTSIstanziaDll(ByVal strServerDir As String, ByVal strNetDir As String, ByVal strBn As String, ByVal strBe As String, ByRef oIstanza As Object, ByRef strErrore As String) As Boolean
            Dim strClass As String = "CLE" & strBe.Substring(2)
            For Each asm As Assembly In AppDomain.CurrentDomain.GetAssemblies()
                Dim t As Type = asm.GetType("SytaVan." & strClass, False)
                If t IsNot Nothing Then
                    oIstanza = Activator.CreateInstance(t)
                    Return True
                End If
            Next
            strErrore = "Classe " & strClass & " non trovata"
            Return False
        End Function
    End Module

    ''' <summary>The host's base entity: Init, the database and the RemoteEvent that the forms answer.</summary>
    Public Class CLE__BASE
        Public Event RemoteEvent(ByVal sender As Object, ByRef e As NTSEventArgs)
        Public oApp As CLE__APP
        Public oScript As Object
        Public oCleComm As Object
        Public strNomeTabella As String = ""

        Public Overridable Function Init(ByRef App As CLE__APP, ByRef Script As Object, ByRef CleComm As Object, ByVal strTabella As String, ByVal bRemoting As Boolean, ByVal strRemoteServer As String, ByVal strRemotePort As String) As Boolean
            oApp = App
            oScript = Script
            oCleComm = CleComm
            strNomeTabella = strTabella
            Return True
        End Function

        ''' <summary>Raises RemoteEvent; the form's answer comes back in e.RetValue.</summary>
        Public Function ThrowRemoteEvent(ByVal e As NTSEventArgs) As String
            RaiseEvent RemoteEvent(Me, e)
            Return e.RetValue
        End Function

        Public Function OpenConnection() As Common.DbConnection
            Return HostDb.OpenConnection()
        End Function

        Public Function GetSettingBus(ByVal strProg As String, ByVal strSez As String, ByVal strSotto As String, ByVal strKey As String, ByVal strDefault As String, ByVal strTipo As String, ByVal strDefault2 As String) As String
            Return HostDb.GetSetting(strProg, strSez, strSotto, strKey, strDefault)
        End Function

        Public Sub SaveSettingBus(ByVal strProg As String, ByVal strSez As String, ByVal strSotto As String, ByVal strKey As String, ByVal strValue As String, ByVal strTipo As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String)
            HostDb.SaveSetting(strProg, strSez, strSotto, strKey, strValue)
        End Sub
    End Class

    ''' <summary>The host's menu: opens programs, reads codes and settings, changes company.</summary>
    Public Class CLE__MENU
        Public App As CLE__APP
        Public oCleComm As Object
        Private ReadOnly lstAperti As New HashSet(Of CLE__CLDP)

        Public Sub New(ByVal oApp As CLE__APP)
            App = oApp
        End Sub

        Public Function Remoting(ByVal strBn As String, ByRef strServer As String, ByRef strPort As String) As Boolean
            Return False
        End Function

        Public Function GetSettingBus(ByVal strProg As String, ByVal strSez As String, ByVal strSotto As String, ByVal strKey As String, ByVal strDefault As String, ByVal strTipo As String, ByVal strDefault2 As String) As String
            Return HostDb.GetSetting(strProg, strSez, strSotto, strKey, strDefault)
        End Function

        Public Sub SaveSettingBus(ByVal strProg As String, ByVal strSez As String, ByVal strSotto As String, ByVal strKey As String, ByVal strValue As String, ByVal strTipo As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String)
            HostDb.SaveSetting(strProg, strSez, strSotto, strKey, strValue)
        End Sub

        ''' <summary>The row of ANAGRA, TABCAUC or COMMESS with the code given, for the company.</summary>
        Public Function ValCodiceDb(ByVal strCodice As String, ByVal strDitta As String, ByVal strTabella As String, ByVal strTipo As String, ByVal s1 As String, ByRef dt As DataTable, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String) As Boolean
            Dim strKey As String
            Select Case strTabella.ToUpper
                Case "ANAGRA" : strKey = "an_conto"
                Case "TABCAUC" : strKey = "tb_codcauc"
                Case "COMMESS" : strKey = "co_comme"
                Case Else : Return False
            End Select
            Dim n As Integer
            If Not Integer.TryParse(strCodice.Trim, n) Then Return False
            dt = HostDb.Query("SELECT * FROM " & strTabella.ToLower & " WHERE codditt=@p0 AND " & strKey & "=@p1", strDitta, n)
            Return dt.Rows.Count > 0
        End Function

        Public Function ModuliDittaDitt(ByVal strDitta As String) As Integer
            Dim dt As DataTable = HostDb.Query("SELECT dt_moduli FROM tabditt WHERE codditt=@p0", strDitta)
            If dt.Rows.Count = 0 Then Return 0
            Return CLN__STD.NTSCInt(dt.Rows(0)(0))
        End Function

        Public Function GetTblInstId(ByVal strTabella As String, ByVal b As Boolean) As Integer
            Return 0
        End Function

        Public Sub ResetTblInstId(ByVal strTabella As String, ByVal b As Boolean, ByVal nId As Integer)
        End Sub

        Public Function SetCaptionDitt(ByVal strDitta As String, ByVal strText As String) As String
            Dim n As Integer = strText.IndexOf(" [")
            If n >= 0 Then strText = strText.Substring(0, n)
            Return strText & " [" & strDitta & "]"
        End Function

        ''' <summary>The company, when it has the modules the program asks for. The first call of a program
        ''' checks its company; later calls let the user pick among the companies that qualify.
        ''' "" when none qualifies or the user cancels.</summary>
        Public Function CambioDitta(ByVal oParam As CLE__CLDP, ByVal strDitta As String, ByVal strProg As String, ByVal s1 As String,
                                    ByVal nModuli As Integer, ByVal nModuliExt As Integer, ByVal nModuliSup As Integer, ByVal nModuliSupExt As Integer,
                                    ByVal nModuliPtn As Integer, ByVal nModuliPtnExt As Integer, ByRef bDittaChanged As Boolean, ByRef bMenuChanged As Boolean) As String
            Dim dt As DataTable = HostDb.Query("SELECT codditt, dt_ragsoc FROM tabditt WHERE (dt_moduli & @p0) = @p0 AND (dt_modulisup & @p1) = @p1 ORDER BY codditt", nModuli, nModuliSup)
            Dim lst As New List(Of String)
            For Each dr As DataRow In dt.Rows
                lst.Add(CLN__STD.NTSCStr(dr("codditt")))
            Next
            bMenuChanged = lst.Count > 1
            Dim strRet As String = ""
            Dim bPrima As Boolean = oParam Is Nothing OrElse lstAperti.Add(oParam)
            If bPrima AndAlso lst.Contains(strDitta) Then
                strRet = strDitta
            ElseIf lst.Count = 0 Then
                App.MsgBoxErr("Nessuna ditta abilitata al programma " & strProg & ".")
            ElseIf bPrima Then
                App.MsgBoxErr("La ditta " & strDitta & " non è abilitata al programma " & strProg & ".")
            ElseIf App.Batch Then
                strRet = strDitta
            Else
                strRet = SceltaDitta(dt, strDitta)
            End If
            bDittaChanged = strRet <> "" AndAlso strRet <> strDitta
            Return strRet
        End Function

        Private Function SceltaDitta(ByVal dt As DataTable, ByVal strDitta As String) As String
            Using frm As New Form With {.Text = "Cambio ditta", .Size = New Size(360, 260), .StartPosition = FormStartPosition.CenterParent, .MinimizeBox = False, .MaximizeBox = False}
                Dim lb As New ListBox With {.Dock = DockStyle.Fill, .Name = "lbDitte"}
                For Each dr As DataRow In dt.Rows
                    lb.Items.Add(CLN__STD.NTSCStr(dr("codditt")) & " - " & CLN__STD.NTSCStr(dr("dt_ragsoc")))
                    If CLN__STD.NTSCStr(dr("codditt")) = strDitta Then lb.SelectedIndex = lb.Items.Count - 1
                Next
                Dim pn As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
                Dim cmdAnnulla As New Button With {.Text = "&Annulla", .DialogResult = DialogResult.Cancel}
                Dim cmdOk As New Button With {.Text = "&Conferma", .DialogResult = DialogResult.OK}
                pn.Controls.AddRange(New Control() {cmdAnnulla, cmdOk})
                frm.Controls.Add(lb)
                frm.Controls.Add(pn)
                frm.AcceptButton = cmdOk
                frm.CancelButton = cmdAnnulla
                AddHandler lb.DoubleClick, Sub() frm.DialogResult = DialogResult.OK
                If frm.ShowDialog() <> DialogResult.OK OrElse lb.SelectedIndex < 0 Then Return ""
                Return CLN__STD.NTSCStr(dt.Rows(lb.SelectedIndex)("codditt"))
            End Using
        End Function

        ''' <summary>Creates the program strClass of the named assembly, calls its Init and shows it (modal
        ''' when asked). A program that is not in the module opens the host's plain window.
        ''' Returns the program's form, or Nothing when its Init fails.</summary>
        Public Function RunChild(ByVal strAssembly As String, ByVal strClass As String, ByVal strCaption As String, ByVal strDitta As String, ByVal s1 As String,
                                 ByVal strBn As String, ByVal oParam As CLE__CLDP, ByVal s2 As String, ByVal bModal As Boolean, ByVal b2 As Boolean) As Form
            Dim t As Type = Nothing
            Try
                t = Assembly.Load(strAssembly).GetType(strAssembly & "." & strClass, False)
            Catch
            End Try
            Dim frm As Form
            If t Is Nothing Then
                frm = New HostProgramForm(strClass, oParam)
            Else
                frm = CType(Activator.CreateInstance(t), Form)
                Dim oFrm As Object = frm
                If Not CBool(oFrm.Init(Me, oParam, strDitta, Nothing)) Then
                    frm.Dispose()
                    Return Nothing
                End If
            End If
            If strCaption <> "" Then frm.Text = strCaption
            If bModal Then
                frm.ShowDialog()
                frm.Dispose()
            Else
                frm.Show()
            End If
            Return frm
        End Function
    End Class

    ''' <summary>The plain window of a host program that is not in this module: names it, lists the
    ''' parameters it got and, for the analytic programs, shows their working table for editing: the
    ''' user types a row's detail, its keys (registration date, number and line) come from the
    ''' parameters. Conferma sets bPar1 True and writes the rows back to the table, Annulla sets it False.</summary>
    Public Class HostProgramForm
        Inherits Form
        Public ReadOnly oParam As CLE__CLDP
        Public ReadOnly grDati As DataGridView
        Public ReadOnly cmdConferma As New Button With {.Text = "&Conferma", .DialogResult = DialogResult.OK, .Name = "cmdConferma"}
        Public ReadOnly cmdAnnulla As New Button With {.Text = "&Annulla", .DialogResult = DialogResult.Cancel, .Name = "cmdAnnulla"}
        Private ReadOnly dtDati As DataTable
        Private ReadOnly strP As String = ""

        Public Sub New(ByVal strProg As String, ByVal oPar As CLE__CLDP)
            oParam = If(oPar, New CLE__CLDP)
            Name = strProg
            Text = "Programma host " & strProg
            Size = New Size(720, 480)
            Dim sb As New Text.StringBuilder("Programma: " & strProg & vbCrLf)
            For Each f As FieldInfo In GetType(CLE__CLDP).GetFields()
                Dim o As Object = f.GetValue(oParam)
                If o IsNot Nothing AndAlso Not TypeOf o Is DataSet AndAlso o.ToString <> "" AndAlso o.ToString <> "0" AndAlso o.ToString <> "False" Then sb.AppendLine(f.Name & " = " & CLN__STD.NTSCStr(o))
            Next
            Dim tb As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Top, .Height = 150, .ScrollBars = ScrollBars.Vertical, .Text = sb.ToString, .Name = "tbParametri"}
            Dim strTab As String = If(strProg = "FRMCXPRIA", "PRIANA2", If(strProg = "FRMCIGSPA", "PRIANA", ""))
            Dim pn As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
            pn.Controls.AddRange(New Control() {cmdAnnulla, cmdConferma})
            If strTab <> "" AndAlso TypeOf oParam.ctlPar1 Is DataSet AndAlso CType(oParam.ctlPar1, DataSet).Tables.Contains(strTab) Then
                ' The grid is unbound: it holds the detail's own columns as text, the keys stay out of it.
                dtDati = CType(oParam.ctlPar1, DataSet).Tables(strTab)
                strP = If(strTab = "PRIANA2", "pa2_", "pa_")
                grDati = New DataGridView With {.Dock = DockStyle.Fill, .Name = "grDati", .AllowUserToAddRows = True}
                For Each dc As DataColumn In dtDati.Columns
                    If Not IsChiave(dc.ColumnName) Then grDati.Columns.Add(dc.ColumnName, dc.ColumnName)
                Next
                For Each dr As DataRow In dtDati.Rows
                    Dim v(grDati.Columns.Count - 1) As Object
                    For Each c As DataGridViewColumn In grDati.Columns
                        v(c.Index) = CLN__STD.NTSCStr(dr(c.Name))
                    Next
                    grDati.Rows.Add(v)
                Next
                Controls.Add(grDati)
            End If
            Controls.Add(tb)
            Controls.Add(pn)
            AcceptButton = cmdConferma
            CancelButton = cmdAnnulla
        End Sub

        Private Function IsChiave(ByVal strCol As String) As Boolean
            Return strCol = strP & "datreg" OrElse strCol = strP & "numreg" OrElse strCol = strP & "riga"
        End Function

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            oParam.bPar1 = (DialogResult = DialogResult.OK)
            If grDati IsNot Nothing AndAlso oParam.bPar1 Then
                grDati.EndEdit()
                dtDati.Rows.Clear()
                For Each r As DataGridViewRow In grDati.Rows
                    If r.IsNewRow Then Continue For
                    Dim dr As DataRow = dtDati.NewRow
                    dr(strP & "datreg") = oParam.ctlPar3
                    dr(strP & "numreg") = oParam.ctlPar4
                    dr(strP & "riga") = CLN__STD.NTSCInt(oParam.ctlPar2)
                    For Each c As DataGridViewColumn In grDati.Columns
                        Dim str As String = CLN__STD.NTSCStr(r.Cells(c.Index).Value).Trim
                        If str = "" Then Continue For
                        If dtDati.Columns(c.Name).DataType Is GetType(Date) Then dr(c.Name) = CLN__STD.NTSCDate(str) Else dr(c.Name) = CLN__STD.NTSCDec(str)
                    Next
                    dtDati.Rows.Add(dr)
                Next
            End If
            MyBase.OnFormClosing(e)
        End Sub
    End Class

    Public Class NTSFormAlert
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class NTSSmartArt
        Inherits Component
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The host's base form of a child program.</summary>
    Public Class FRM__CHIL
        Inherits Form
        Public Event ActivatedFirst As EventHandler
        Public Const SerieMaxLen As Integer = 3
        Private Shared ReadOnly lstAperte As New List(Of FRM__CHIL)
        Private bActivated As Boolean
        Private ctlLastFocus As Control

        Public oMenu As CLE__MENU
        Public oApp As CLE__APP
        Public oScript As Object
        Public Property DittaCorrente As String = ""
        Public GctlTipoDoc As String = ""
        Public bRemoting As Boolean
        Public strRemoteServer As String = ""
        Public strRemotePort As String = ""
        Public frmPopup As New NTSFormAlert
        Public frmAuto As New NTSFormAlert
        Public dttSmartArt As New NTSSmartArt

        Public Sub New()
            KeyPreview = True
            StartPosition = FormStartPosition.CenterScreen
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            lstAperte.Add(Me)
            TrackFocus(Me)
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            lstAperte.Remove(Me)
            MyBase.OnFormClosed(e)
        End Sub

        Protected Overrides Sub OnActivated(ByVal e As EventArgs)
            MyBase.OnActivated(e)
            If Not bActivated Then
                bActivated = True
                RaiseEvent ActivatedFirst(Me, e)
            End If
        End Sub

        ''' <summary>F1 is the host's help of the program: the stand-in names the program it would open.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode <> Keys.F1 OrElse e.Handled OrElse oApp Is Nothing Then Return
            e.Handled = True
            oApp.MsgBoxInfo("Guida del programma " & Name & " (stand-in: la guida dell'host non è disponibile).")
        End Sub

        Private Sub TrackFocus(ByVal ctl As Control)
            For Each c As Control In ctl.Controls
                AddHandler c.Enter, Sub(s, ev) If Not TypeOf CType(s, Control).Parent Is DataGridView Then ctlLastFocus = CType(s, Control)
                TrackFocus(c)
            Next
        End Sub

        ''' <summary>The last control of the form that had the focus.</summary>
        Public Function NTSLastControlFocussed() As Control
            If ctlLastFocus IsNot Nothing Then Return ctlLastFocus
            Dim ctl As Control = ActiveControl
            While ctl IsNot Nothing AndAlso ctl.Parent IsNot Nothing AndAlso TypeOf ctl.Parent Is DataGridView
                ctl = ctl.Parent
            End While
            Return If(ctl, CType(Me, Control))
        End Function

        ''' <summary>True for the last child form opened and still open.</summary>
        Public Function IsMyThrowRemoteEvent() As Boolean
            Return lstAperte.Count > 0 AndAlso lstAperte(lstAperte.Count - 1) Is Me
        End Function

        Public Overridable Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        End Sub

        Public Sub InitControlsBeginEndInit(ByVal ctl As Control, ByVal bEnd As Boolean)
        End Sub

        ' The host's role rules and client scripts: the stand-in has none to apply.
        Public Sub NTSScriptExec(ByVal strEvento As String, ByVal oForm As Object, ByVal oPar As Object)
        End Sub
        Public Sub GctlSetRoules()
        End Sub
        Public Sub GctlApplicaDefaultValue(ByVal b As Boolean)
        End Sub

        ''' <summary>Makes a control, grid column or bar item visible and enabled.</summary>
        Public Sub GctlSetVisEnab(ByVal o As Object, ByVal b As Boolean)
            o.Visible = True
            o.Enabled = True
        End Sub

        ''' <summary>Validates the control being edited, so that its value is taken.</summary>
        Public Sub ValidaLastControl()
            ValidateChildren()
        End Sub

        ''' <summary>A form of this module by name.</summary>
        Public Function NTSNewFormModal(ByVal strNome As String) As Object
            Dim t As Type = Me.GetType.Assembly.GetType("SytaVan." & strNome, True)
            Return Activator.CreateInstance(t)
        End Function
    End Class

    ''' <summary>The host menu's part: builds the application and the menu for a company and opens
    ''' FRMTXIEDF. Arguments: company [/U user] [/B parameter file] (batch).</summary>
    Public Module HostMain
        <STAThread>
        Public Function Main(ByVal args As String()) As Integer
            Dim strDitta As String = "DEMO1", strUser As String = "admin", strBatch As String = ""
            Dim i As Integer = 0
            While i < args.Length
                Select Case args(i).ToUpper
                    Case "/U" : i += 1 : strUser = args(i)
                    Case "/B" : i += 1 : strBatch = args(i)
                    Case Else : strDitta = args(i)
                End Select
                i += 1
            End While
            Application.EnableVisualStyles()
            Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo("it-IT")
            Dim strBase As String = Environment.GetEnvironmentVariable("SYTAVAN_DIR")
            If String.IsNullOrEmpty(strBase) Then strBase = AppDomain.CurrentDomain.BaseDirectory
            Dim oApp As New CLE__APP(strDitta, strUser, strBase)
            If strBatch <> "" Then
                oApp.Batch = True
                oApp.AvvioProgrammaParametri = strBatch
            End If
            Dim oMenu As New CLE__MENU(oApp)
            oMenu.RunChild("SytaVan", "FRMTXIEDF", "", strDitta, "", "BNTXIEDF", New CLE__CLDP, "", True, False)
            Return 0
        End Function
    End Module

End Namespace
