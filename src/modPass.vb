''' <summary>
''' Stores and checks user passwords in USERINFO through modDb's SqlSelect and SqlUpdate, keeping
''' only the PassChg transform of each password. PassJudge reads the stored value with PassGet,
''' transforms the typed password and compares the two strings; PassSetChg transforms a new password
''' before writing it. Results are integer codes: 0 success, 2 lookup failure, 4 transform failure
''' and 5 mismatch, with 3 passed through from SqlUpdate. PassGet reports a missing user or any
''' query error as the text "ERR".
''' </summary>
Module modPass
	Private Const SUCCESS As Integer = 0
	Private Const GET_ERROR As Integer = 2
	Private Const CHG_ERROR As Integer = 4
	Private Const JUD_ERROR As Integer = 5

	Public Function PassGet(sUserID As String) As String
		Dim dt As DataTable
		Dim sVal(0) As String
		Dim sTbl(0) As String
		Dim sItem(1) As String
		Dim sPass As String

		sPass = "ERR"

		sItem(0) = "USERID"
		sItem(1) = "PASSWD"
		sTbl(0) = "USERINFO"
		Try
			sVal(0) = sUserID
			dt = SqlSelect(sItem, sTbl, sVal)
			If (0 < dt.Rows.Count) Then
				sPass = CStr(dt.Rows(0)("PASSWD"))
				Exit Try
			End If

		Catch ex As Exception
		End Try
		dt = Nothing

		Return sPass
	End Function


	Public Function PassSetChg(sBefUserId As String, sUserID As String, sPass As String) As Integer
		Dim rtnVal As Integer
		Dim sData(2) As String
		Dim sItem(2) As String
		Dim sTbl As String
		Dim sPass_ As String

		rtnVal = SUCCESS
		sPass_ = ""

		' An empty new password is not transformed, so PASSWD is written as empty text.
		If ("" <> sPass) Then
			sPass_ = PassChg(sPass)
			If ("" = sPass_) Then
				Return CHG_ERROR
			End If
		End If

		sTbl = "USERINFO"
		sItem(0) = "USERID"
		sItem(1) = "USERID"
		sItem(2) = "PASSWD"
		sData(0) = sBefUserId
		sData(1) = sUserID
		sData(2) = sPass_
		rtnVal = SqlUpdate(sItem, sTbl, sData)

		Return rtnVal
	End Function


	Public Function PassJudge(sUserId As String, sPass As String) As Integer
		Dim rtnVal As Integer = SUCCESS
		Dim sPass_ As String
		Dim sPassRet As String

		sPass_ = PassGet(sUserId)
		If ("ERR" = sPass_) Then
			rtnVal = GET_ERROR
			Return rtnVal '戻り
		End If

		sPassRet = PassChg(sPass)
		If (Not(sPass_ = sPassRet)) Then
			rtnVal = JUD_ERROR
		End If

		Return rtnVal
	End Function


	Private Function PassChg(sPass As String) As String
		Dim sVal As String
		Dim sPassChg As String
		Dim iTotalVal As Integer
		Dim largest As Integer
		Dim iVal() As Integer
		Dim iX As Integer

		If ("" = sPass) Then
			Return ""
		End If

		largest = Len(sPass)-1
		ReDim iVal(largest)
		iTotalVal = 0
		For iX = LBound(iVal) To largest
			sVal = Mid(sPass, iX+1, 1)
			iVal(iX) = Asc(sVal)
			iTotalVal += iVal(iX)
		Next iX

		sPassChg = ""
		' Each code is offset by the total of all codes. For example, "AB" gives codes 65 and 66,
		' total 131, digits "196197", then Hex(131) "83", making "19619783".
		For iX = LBound(iVal) To largest
			iVal(iX) += iTotalVal
			sPassChg &= CStr(iVal(iX))
		Next iX

		' This is repeated subtraction rather than modulo, so a total of 510 ends at 255, not 0.
		Do Until (255 >= iTotalVal)
			iTotalVal -= 255
		Loop

		sPassChg &= Hex(iTotalVal)

		Erase iVal

		Return sPassChg
	End Function


End Module
