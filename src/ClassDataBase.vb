' Wraps an OLE DB connection to a Jet database. Callers set the source path and optional password,
' workgroup and security flags, then DB_Connect builds the connection string and opens one shared
' connection. Schema, metadata and SQL calls run on that connection, while DB_GetDataSet opens its
' own connection from the saved string. The module-level intMode decides whether commands are made
' per call or reuse the command bound by DB_Transaction("BEGINTRANS").
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Public Class ClassDataBase

	Private intType As Integer
	Private strDTS As String = ""
	Private strMDB As String = ""

	Private blnPWD As Boolean = False
	Private strPWD As String = ""

	Private blnWGF As Boolean = False
	Private strMDW As String = ""
	Private strUSR As String = ""
	Private strUPW As String = ""

	Private blnANG As Boolean = False

	''' <summary>
	''' Built by DB_Connect and reused by DB_GetDataSet, so DB_Connect must run first.
	''' </summary>
	Private strCon As String = ""

	Private Ole_DB_Con As OleDbConnection
	Private Ole_DB_Cmd As OleDbCommand
	Private Ole_DB_Gud As OleDbSchemaGuid
	Private Ole_DB_Trn As OleDbTransaction
	Private Ole_DB_Rdr As OleDbDataReader

	Public Property DB_Type() As Integer
		Get
			DB_Type = intType
		End Get
		Set(ByVal Value As Integer)
			intType = Value
		End Set
	End Property

	Public Property DB_Source() As String
		Get
			DB_Source = strDTS
		End Get
		Set(ByVal Value As String)

			strDTS = Value

			' Keeps the text after the last backslash as the file name: "C:\data\a.mdb" is cut to
			' "data\a.mdb", then "a.mdb", and the loop stops when no backslash remains; a value
			' without one is kept whole.
			Dim lngPos As Integer = InStr(Value, "\")

			strMDB = Value
			If lngPos > 0 Then
				Do
					strMDB = Mid$(strMDB, lngPos + 1)
					lngPos = InStr(strMDB, "\")
				Loop While lngPos <> 0
			End If

		End Set
	End Property

	Public ReadOnly Property DB_File() As String
		Get
			DB_File = strMDB
		End Get
	End Property

	Public WriteOnly Property DB_PWD_Flg() As Boolean
		Set(ByVal Value As Boolean)
			blnPWD = Value
		End Set
	End Property

	Public WriteOnly Property DB_PassWord() As String
		Set(ByVal Value As String)
			strPWD = Value
		End Set
	End Property

	Public WriteOnly Property DB_WGF_Flg() As Boolean
		Set(ByVal Value As Boolean)
			blnWGF = Value
		End Set
	End Property

	Public WriteOnly Property DB_WGFile() As String
		Set(ByVal Value As String)
			strMDW = Value
		End Set
	End Property

	Public WriteOnly Property DB_WGUsr() As String
		Set(ByVal Value As String)
			strUSR = Value
		End Set
	End Property

	Public WriteOnly Property DB_WGPass() As String
		Set(ByVal Value As String)
			strUPW = Value
		End Set
	End Property

	Public WriteOnly Property DB_ANG_Flg() As Boolean
		Set(ByVal Value As Boolean)
			blnANG = Value
		End Set
	End Property

	''' <summary>
	''' True and False convert to Integer under Option Strict Off, so success returns -1 and failure
	''' 0.
	''' </summary>
	Public Function DB_Connect() As Integer

		Select Case intType

			Case TYPE_ACCESS	'MS-ACCESS

				Ole_DB_Con = New OleDbConnection

				strCon = "Provider=Microsoft.Jet.OLEDB.4.0;"

				strCon &= "Data Source=" & strDTS & ";"

				' Workgroup file, user and password enter the string only when the flag is set.
				If blnWGF Then
					strCon &= "Jet OLEDB:System Database=" & strMDW & ";"
					strCon &= "User ID=" & strUSR & ";"
					strCon &= "Password=" & strUPW & ";"
				End If

				If blnANG = True Then
					strCon &= "Persist Security Info=True;"
				End If

				If blnPWD = True Then
					strCon &= "Jet OLEDB:Database Password=" & strPWD & ";"
				End If

				Ole_DB_Con.ConnectionString = strCon

				Try
					Ole_DB_Con.Open()
					DB_Connect = True
				Catch Ex As Exception
					FncShowMessage("DB_ERROR", Err.Number, Ex.Message)
					Ole_DB_Con.Close()
					DB_Connect = False
				End Try

			Case TYPE_MSDE	'代表サーバ

			' An unrecognised DB_Type shows a message and then ends the whole application through
			' End.
			Case Else	'ERROR
				FncShowMessage("ERROR", 6, "")
				End

		End Select

	End Function

	''' <summary>
	''' DB_Connect must have created the connection before this is called.
	''' </summary>
	Public Function DB_Disconnect() As Integer
		Ole_DB_Con.Close()
	End Function

	''' <summary>
	''' Restrictions follow OLE DB order catalog, schema, table, type; "TABLE" keeps only user
	''' tables and "COLUMN" filters by table name. Any other strType returns Nothing.
	''' </summary>
	Public Function DB_GetDataBaseSchema(ByVal strType As String, Optional ByVal strTABLE As String = "") As DataTable
		Select Case strType
			Case "TABLE"
				DB_GetDataBaseSchema = Ole_DB_Con.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
			Case "COLUMN"
				DB_GetDataBaseSchema = Ole_DB_Con.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, strTABLE, Nothing})
		End Select
	End Function

	Public Function DB_GetSchemaTable(ByVal strTABLE As String) As DataTable

		' Brackets allow table names with spaces; the reader is opened only to read the column
		' metadata. CONNECTED_TRAN reuses the command that BEGINTRANS bound to the transaction, as
		' DB_ExecuteSQL does, and keeps it for the statements after.
		Dim strCommand As String = "SELECT * FROM " & "[" & strTABLE & "]"
		If intMode = CONNECTED_TRAN Then
			Ole_DB_Cmd.CommandText = strCommand
		Else
			Ole_DB_Cmd = New OleDbCommand(strCommand, Ole_DB_Con)
		End If
		Ole_DB_Rdr = Ole_DB_Cmd.ExecuteReader

		DB_GetSchemaTable = Ole_DB_Rdr.GetSchemaTable()

		Ole_DB_Rdr.Close()

		If intMode <> CONNECTED_TRAN Then Ole_DB_Cmd.Dispose()

	End Function

	Public Function DB_GetDataSet(ByVal strSQL As String) As DataSet

		' A separate connection keeps the fill outside any open transaction and leaves the shared
		' command alone; Finally closes it even when Fill throws, while a failed Open reaches the
		' caller.
		Dim objConDB As OleDbConnection = New OleDbConnection
		objConDB.ConnectionString = strCon
		objConDB.Open()

		Dim objDA As OleDbDataAdapter = New OleDbDataAdapter
		Dim objDS As DataSet = New DataSet

		objDA.SelectCommand = New OleDbCommand(strSQL, objConDB)
		Try
			objDA.Fill(objDS)
		Finally
			objConDB.Close()
		End Try

		DB_GetDataSet = objDS

	End Function

	Public Function DB_ExecuteSQL(ByVal strSQL As String) As String

		' CONNECTED_TRAN reuses the command that BEGINTRANS bound to the transaction; any mode other
		' than CONNECTED_NONTRAN returns Nothing.
		If intMode = CONNECTED_NONTRAN Then
			Ole_DB_Cmd = New OleDbCommand(strSQL, Ole_DB_Con)
		ElseIf intMode = CONNECTED_TRAN Then
			Ole_DB_Cmd.CommandText = strSQL
		Else
			Exit Function
		End If

		Try
			Dim intAffectedRow As Integer = Ole_DB_Cmd.ExecuteNonQuery
			' Zero affected rows gives a generic success line; otherwise the count leads the text,
			' so 3 rows gives text starting "3". Failures come back as message text, not
			' exceptions.
			If intAffectedRow = 0 Then
				DB_ExecuteSQL = "SQL文を正常に処理しました。" & vbCrLf & vbCrLf
			Else
				DB_ExecuteSQL = Format(intAffectedRow, "") & "件を正常に処理しました。" & vbCrLf & vbCrLf
			End If
		Catch Ex As Exception
			DB_ExecuteSQL = "ﾃﾞｰﾀﾍﾞｰｽ処理中にｴﾗｰが発生しました。(" & Err.Number & ")" & vbCrLf
			DB_ExecuteSQL &= Ex.Message & vbCrLf & vbCrLf
		End Try

		' In a transaction the command stays for later statements until COMMIT or ROLLBACK
		' disposes it.
		If intMode = CONNECTED_NONTRAN Then Ole_DB_Cmd.Dispose()

	End Function

	''' <summary>
	''' BEGINTRANS must precede COMMIT or ROLLBACK, which both dispose the shared command, so
	''' another BEGINTRANS is needed before further CONNECTED_TRAN calls. Unknown strType values do
	''' nothing, and the result is always 0.
	''' </summary>
	Public Function DB_Transaction(ByVal strType As String) As Integer

		Select Case strType

			Case "BEGINTRANS"
				'1.トランザクションを開始する
				Ole_DB_Trn = Ole_DB_Con.BeginTransaction(IsolationLevel.ReadCommitted)
				'2.コマンドを作成する
				Ole_DB_Cmd = Ole_DB_Con.CreateCommand()
				'3.コマンドにトランザクションを関連付ける
				Ole_DB_Cmd.Transaction = Ole_DB_Trn
			Case "COMMIT"
				'コミットする
				Ole_DB_Trn.Commit()
				Ole_DB_Cmd.Dispose()
			Case "ROLLBACK"
				'ロールバックする
				Ole_DB_Trn.Rollback()
				Ole_DB_Cmd.Dispose()

		End Select

	End Function

End Class
