Imports System.Data.OleDb


Module modDb
	Private Const DB_FILE As String = "\alcoholtester.mdb"
	Private Const DB_PASSWD As String = "<DB_PASSWORD>"
	''' <summary>
	''' Shared connection that every Sql* function uses; mdbConn must open it first, and mdbClose
	''' disposes it, so it cannot be reopened in the same run.
	''' </summary>
	Private oleCn As New OleDbConnection()
	''' <summary>
	''' Set only by SetTrn; SqlInsert attaches it to its command, and SetTrnCommit and
	''' setTrnRollBack call it directly, so SetTrn must come before them.
	''' </summary>
	Private oleTrn As OleDbTransaction

	'****************************************************************************
	'機能		：	MDBへ接続する
	'入力		：	なし
	'戻り		：	なし
	'****************************************************************************
	Public Function mdbConn() As Integer
		' Returns 0 when the connection opens and 3 when it fails, after logging the exception
		' message.
		Dim rtn As Integer = 0
		Dim path As String
		Dim cnString As String

		path = modProc.AppPath()

		cnString = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=" & DB_PASSWD & ";"
		' DB_FILE starts with a backslash, so an application path of C:\app gives Data
		' Source=C:\app\alcoholtester.mdb.
		cnString &= "Data Source=" & path & DB_FILE

		Try
			oleCn.ConnectionString = cnString
			oleCn.Open()

		Catch ex As Exception
			modProc.LogWrite(ex.Message.ToString())
			rtn = 3
		End Try

		mdbConn = rtn
	End Function

	Public Function GetConn() As OleDbConnection
	  return oleCn
	End Function


	Public sub mdbClose()
           oleCn.Close
           oleCn.Dispose
    End sub


	''' <summary>
	''' The parameter hides the module field of the same name, so the transaction begins on whatever
	''' connection the caller passes, such as GetConn().
	''' </summary>
	Public Sub SetTrn(ByVal oleCn As OleDbConnection)
		oleTrn = oleCn.BeginTransaction()
	End Sub


	Public Function GetTrn() As OleDbTransaction
		Return oleTrn
	End Function


	Public Sub SetTrnCommit()
		oleTrn.Commit()
	End Sub


	Public Sub setTrnRollBack()
		oleTrn.Rollback()
	End Sub


	Public Function SqlSelect(sItem As String(), sTbl() As String, sVal() As String) As DataTable
		Dim dt As DataTable
		Dim cmd	As OleDbCommand
		Dim da	As OleDbDataAdapter
		' With sTbl {"PARSON", "ALCOHOL"} the DataTable is named "PARSON ALCOHOL".
		Dim TableName As String = Join(sTbl, " ")

		dt = New DataTable(TableName)
		cmd = oleCn.CreateCommand()

		Try
		    cmd.CommandText = mdbSelect(sItem, sTbl, sVal)
		    da = New OleDbDataAdapter(cmd)
		    da.Fill(dt)
		Catch ex As Exception
			' A failed query is the caller's to handle; an empty table would read as no rows.
			Throw
        Finally
            cmd = Nothing
            da = Nothing
		End Try

		Return dt
	End Function


	Public Function SqlInsert(sItem As String(), sTbl As String, sData() As String) As Integer
		Dim rtn As Integer = 0
		Dim trn As OleDbTransaction
		Dim cmd As OleDbCommand
		Dim sql As String

			' mdbInsert returns an empty string for an empty column list or table name, and
			' executing it fails, giving 3.
			sql = mdbInsert(sItem, sTbl, sData)

		Try
			trn = GetTrn()
			cmd = New OleDbCommand(sql, oleCn, trn)
			cmd.ExecuteNonQuery()

		Catch ex As Exception
			' Any failure is reported only as 3; the exception is not logged.
			rtn = 3
        Finally
            cmd = Nothing
		End Try

		Return rtn
	End Function


	Public Function SqlUpdate(sItem() As String, sTbl As String, sData() As String) As Integer
		Dim rtn As Integer = 0
		Dim cmd As OleDbCommand
		Dim sql As String

		sql = mdbUpdate(sItem, sTbl, sData)

		Try
			cmd = New OleDbCommand(sql, oleCn)
			cmd.ExecuteNonQuery()

		Catch ex As Exception
			rtn = 3
		Finally
			cmd = Nothing
		End Try

		Return rtn
	End Function


	Public Function SqlDelete(sItem() As String, sTbl As String, sData() As String) As Integer
		Dim rtn As Integer = 0
		Dim dt As New DataTable(sTbl)
		Dim da As OleDbDataAdapter
		Dim sql As String

		sql = mdbDelete(sItem, sTbl, sData)

		Try
			' The DELETE statement is run through the adapter's Fill; it yields no rows, so only
			' success (0) or failure (3) is reported.
			da = New OleDbDataAdapter(sql, oleCn)
			da.Fill(dt)

		Catch ex As Exception
			rtn = 3
		Finally
			dt.Dispose()
			dt = Nothing
			da = Nothing
		End Try

		Return rtn
	End Function


	Private Function mdbSelect(sItem() As String, sTbl() As String, sVal() As String) As String
		Dim sSelect As String
		Dim index As Integer
		Dim ivalX As Integer

		sSelect = mdbSelectHead(sItem, sTbl)

		' index remembers whether mdbSelectHead already wrote a join condition, and later decides
		' whether the first criterion needs AND.
		index = InStr(sSelect, "WHERE")
		If (0 = index) Then
			sSelect += "WHERE "
		End if

		' sVal pairs by position with the first entries of sItem. For example, items {"USERID",
		' "PASSWD"}, table {"USERINFO"} and values {"abc"} give SELECT USERID, PASSWD FROM
		' USERINFO WHERE USERID = 'abc'.
		For ivalX = 0 To UBound(sVal)
			' After the join condition of mdbSelectHead the first criterion is joined with AND too.
			If (Not(0 = ivalX)) Or (Not(0 = index)) Then
			    sSelect += " AND "
			End If
			sSelect += sItem(ivalX)
			' "NOT NULL" is a marker value, an empty string means IS NULL, and anything else is
			' compared as quoted text.
			If ("NOT NULL" = sVal(ivalX)) Then
				sSelect += " IS NOT NULL"
			ElseIf ("" <> sVal(ivalX)) Then
				sSelect += " = '" & SqlEsc(sVal(ivalX)) & "'"
			Else
				sSelect += " IS NULL"
			End If
		Next ivalX

		Return sSelect
	End Function


	Private Function mdbSelectHead(sItem() As String, sTbl() As String) As String
		Dim sSelect As String
		Dim sItems As String
		Dim sTbls As String
		Dim index As Integer

		sItems = Join(sItem, ", ")
		sItems = Trim(sItems)
		If ("" = sItems) Then
			sItems = "*"
		End If

		sTbls = Join(sTbl, ", ")
		sTbls = Trim(sTbls)
		If ("" = sTbls) Then
			sTbls = "*"
		End If

		sSelect = "SELECT " & sItems & " "
		sSelect += "FROM " & sTbls & " "

		' InStr matches substrings, so any table list whose text contains both PARSON and ALCOHOL
		' gets the IDCODE join condition.
		index = InStr(sTbls, "PARSON")
		If (Not(0 = index)) Then
			index = InStr(sTbls, "ALCOHOL")
		    If (Not(0 = index)) Then
		        sSelect += "WHERE PARSON.IDCODE = ALCOHOL.IDCODE"
		        Return sSelect
		    End If
		End If

		Return sSelect
	End Function


	Private Function mdbInsert(sItem() As String, sTbl As String, sData() As String) As String
		Dim sInsert As String
		Dim sData_ As String
		Dim sTbl_ As String
		Dim sItems As String

		sItems = Join(sItem, ", ")
		sItems = Trim(sItems)
		If ("" = sItems) Then
			Return "" '戻り値
		End If

		sTbl_ = Trim(sTbl)
		If ("" = sTbl_) Then
			Return "" '戻り値
		End If

		' Every value is written as a quoted text literal; the number of values is not checked
		' against the number of columns.
		sData_ = mdbDataCreat(sData)

		sInsert = "INSERT INTO " & sTbl_ & " (" & sItems & ")"
		sInsert += " VALUES (" & sData_ & ") "

		Return sInsert
	End Function


	Private Function mdbUpdate(sItem() As String, sTbl As String, sData() As String) As String
		Dim sUpdate As String
		Dim sSet As String
		Dim sTbl_ As String
		Dim IIDX As Integer
		Dim IIDXX As Integer

		sTbl_ = Trim(sTbl)
		If ("" = sTbl_) Then
			Return "" '戻り値
		End If

		' Entry 0 of both arrays is the key for WHERE, and entries 1 onward are the SET pairs. For
		' example, items {"USERID", "USERID", "PASSWD"} and data {"old", "new", "x"} give UPDATE
		' USERINFO SET USERID = 'new' ,PASSWD = 'x' WHERE USERID = 'old'.
		IIDXX = UBound(sItem)
		If (UBound(sData) <> IIDXX) Then
			Return ""
		End If

		sSet = ""
		For IIDX = 1 To IIDXX
			If (Not(1 = IIDX)) Then
				sSet += ","
			End If

			sSet += sItem(IIDX) & " = "
			' Only the literal text "NULL" becomes SQL NULL; an empty string is stored as ''.
			If ("NULL" = sData(IIDX)) Then
				sSet += "NULL "
			Else
				sSet += "'" & SqlEsc(sData(IIDX)) & "' "
			End If
		Next IIDX

		sUpdate = "UPDATE " & sTbl_ & " SET "
		sUpdate &= sSet
		sUpdate &= "WHERE " & sItem(0) & " = '" & SqlEsc(sData(0)) & "' "

		Return sUpdate
	End Function


	Private Function mdbDelete(sItem() As String, sTbl As String, sData() As String) As String
		Dim sDelete As String
		Dim sTbl_ As String
		Dim iDeleteCnt As Integer
		Dim IIDX As Integer

		sTbl_ = Trim(sTbl)
		If ("" = sTbl_) Then
			mdbDelete = "" '戻り値
			Exit Function
		End If

		' Every item/value pair becomes an equality test joined with AND; arrays of unequal length
		' yield an empty statement.
		iDeleteCnt = UBound(sItem)
		If (UBound(sData) <> iDeleteCnt) Then
			Return "" '戻り値
		End If

		sDelete = "DELETE FROM " & sTbl_ & " "
		sDelete &= "WHERE "
		For IIDX = 0 To iDeleteCnt
			if (Not(0 = IIDX)) Then
				sDelete &= "AND "
			End If
			sDelete &= sItem(IIDX) & " = " & "'" & SqlEsc(sData(IIDX)) & "' "
		Next IIDX

Return sDelete
	End Function


	Private Function mdbDataCreat(sData() As String) As String
		Dim sRtn As String
		Dim sEsc() As String = sData

		If sData IsNot Nothing Then
			sEsc = Array.ConvertAll(Of String, String)(sData, AddressOf SqlEsc)
		End If

		' For example, {"a", "b'c"} becomes 'a', 'b''c'.
		sRtn = Join(sEsc, "', '")
		sRtn = "'" & sRtn & "'"

		Return sRtn
	End Function


	Private Function SqlEsc(sVal As String) As String
		' Doubling each single quote lets the value sit inside a '...' literal without ending it.
		Return Replace(sVal, "'", "''")
	End Function

End Module
