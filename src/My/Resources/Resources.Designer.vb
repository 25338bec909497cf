Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  リソースのローカライズなどに使用する、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("AlcoholTester.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property frmBrowse_CSVFilter() As String
            Get
                Return ResourceManager.GetString("frmBrowse_CSVFilter", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_DateDispForm() As String
            Get
                Return ResourceManager.GetString("frmBrowse_DateDispForm", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_dgvHeader1() As String
            Get
                Return ResourceManager.GetString("frmBrowse_dgvHeader1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_dgvHeader2() As String
            Get
                Return ResourceManager.GetString("frmBrowse_dgvHeader2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_dgvHeader3() As String
            Get
                Return ResourceManager.GetString("frmBrowse_dgvHeader3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_dgvHeader4() As String
            Get
                Return ResourceManager.GetString("frmBrowse_dgvHeader4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_dgvHeader5() As String
            Get
                Return ResourceManager.GetString("frmBrowse_dgvHeader5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_dgvHeader6() As String
            Get
                Return ResourceManager.GetString("frmBrowse_dgvHeader6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_msgMes_All() As String
            Get
                Return ResourceManager.GetString("frmBrowse_msgMes_All", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_msgMes_Date() As String
            Get
                Return ResourceManager.GetString("frmBrowse_msgMes_Date", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_msgMes_Print() As String
            Get
                Return ResourceManager.GetString("frmBrowse_msgMes_Print", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_msgMes_Sel() As String
            Get
                Return ResourceManager.GetString("frmBrowse_msgMes_Sel", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_msgTitle_Sel() As String
            Get
                Return ResourceManager.GetString("frmBrowse_msgTitle_Sel", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_OutNothing() As String
            Get
                Return ResourceManager.GetString("frmBrowse_OutNothing", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_OutResult() As String
            Get
                Return ResourceManager.GetString("frmBrowse_OutResult", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmBrowse_TextEncode() As String
            Get
                Return ResourceManager.GetString("frmBrowse_TextEncode", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msg_Done() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msg_Done", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgMes_AlreadyReg() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgMes_AlreadyReg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgMes_Drive1() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgMes_Drive1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgMes_Drive2() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgMes_Drive2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgMes_FailRead1() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgMes_FailRead1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgMes_FailRead2() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgMes_FailRead2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgMes_FailUpdate() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgMes_FailUpdate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgMes_File1() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgMes_File1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgMes_File2() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgMes_File2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgMes_NotReg() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgMes_NotReg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgMes_SD() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgMes_SD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgTitle_AlreadyReg() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgTitle_AlreadyReg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgTitle_Done() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgTitle_Done", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgTitle_Drive() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgTitle_Drive", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgTitle_FailEntry() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgTitle_FailEntry", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgTitle_FailRead() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgTitle_FailRead", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgTitle_File() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgTitle_File", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmCardCopy_msgTitle_NotReg() As String
            Get
                Return ResourceManager.GetString("frmCardCopy_msgTitle_NotReg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDelete_msgMes_NotFind1() As String
            Get
                Return ResourceManager.GetString("frmDelete_msgMes_NotFind1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDelete_msgMes_NotFind2() As String
            Get
                Return ResourceManager.GetString("frmDelete_msgMes_NotFind2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDelete_msgMes_Fail() As String
            Get
                Return ResourceManager.GetString("frmDelete_msgMes_Fail", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDelete_msgMes_NotSelect() As String
            Get
                Return ResourceManager.GetString("frmDelete_msgMes_NotSelect", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDelete_msgMes_Sure() As String
            Get
                Return ResourceManager.GetString("frmDelete_msgMes_Sure", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDelete_msgTitle_NotFound() As String
            Get
                Return ResourceManager.GetString("frmDelete_msgTitle_NotFound", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDelete_msgTitle_NotSelect() As String
            Get
                Return ResourceManager.GetString("frmDelete_msgTitle_NotSelect", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDelete_msgTitle_Sure() As String
            Get
                Return ResourceManager.GetString("frmDelete_msgTitle_Sure", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDrive_msgMes_Done1() As String
            Get
                Return ResourceManager.GetString("frmDrive_msgMes_Done1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDrive_msgMes_Done2() As String
            Get
                Return ResourceManager.GetString("frmDrive_msgMes_Done2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDrive_msgMes_Fail() As String
            Get
                Return ResourceManager.GetString("frmDrive_msgMes_Fail", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDrive_msgMes_SelectDrive() As String
            Get
                Return ResourceManager.GetString("frmDrive_msgMes_SelectDrive", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDrive_msgTitle_Done() As String
            Get
                Return ResourceManager.GetString("frmDrive_msgTitle_Done", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDrive_msgTitle_Fail() As String
            Get
                Return ResourceManager.GetString("frmDrive_msgTitle_Fail", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmDrive_msgTitle_SelectDrive() As String
            Get
                Return ResourceManager.GetString("frmDrive_msgTitle_SelectDrive", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmEntry_msgMes_ChangeSD() As String
            Get
                Return ResourceManager.GetString("frmEntry_msgMes_ChangeSD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmEntry_msgTitle_ChangeSD() As String
            Get
                Return ResourceManager.GetString("frmEntry_msgTitle_ChangeSD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmInfoGet_msgMes_ChangeSD() As String
            Get
                Return ResourceManager.GetString("frmInfoGet_msgMes_ChangeSD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmInfoGet_msgMes_Start1() As String
            Get
                Return ResourceManager.GetString("frmInfoGet_msgMes_Start1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmInfoGet_msgMes_Start2() As String
            Get
                Return ResourceManager.GetString("frmInfoGet_msgMes_Start2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmInfoGet_msgMes_TooMuch() As String
            Get
                Return ResourceManager.GetString("frmInfoGet_msgMes_TooMuch", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmInfoGet_msgPara_DontRemove() As String
            Get
                Return ResourceManager.GetString("frmInfoGet_msgPara_DontRemove", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmInfoGet_msgTitle_ChangeSD() As String
            Get
                Return ResourceManager.GetString("frmInfoGet_msgTitle_ChangeSD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmInfoGet_msgTitle_Start() As String
            Get
                Return ResourceManager.GetString("frmInfoGet_msgTitle_Start", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmInfoGet_msgTitle_TooMuch() As String
            Get
                Return ResourceManager.GetString("frmInfoGet_msgTitle_TooMuch", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmMenu_msgMes_NGDone() As String
            Get
                Return ResourceManager.GetString("frmMenu_msgMes_NGDone", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmMenu_msgMes_NGFail() As String
            Get
                Return ResourceManager.GetString("frmMenu_msgMes_NGFail", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmMenu_msgTitle_NGDone() As String
            Get
                Return ResourceManager.GetString("frmMenu_msgTitle_NGDone", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmMenu_msgTitle_NGFail() As String
            Get
                Return ResourceManager.GetString("frmMenu_msgTitle_NGFail", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmMenu_Ver() As String
            Get
                Return ResourceManager.GetString("frmMenu_Ver", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgMes_AlreadyReg() As String
            Get
                Return ResourceManager.GetString("frmName_msgMes_AlreadyReg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgMes_Done() As String
            Get
                Return ResourceManager.GetString("frmName_msgMes_Done", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgMes_FailRead() As String
            Get
                Return ResourceManager.GetString("frmName_msgMes_FailRead", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgMes_FailUpdate() As String
            Get
                Return ResourceManager.GetString("frmName_msgMes_FailUpdate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgMes_FileError1() As String
            Get
                Return ResourceManager.GetString("frmName_msgMes_FileError1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgMes_FileError2() As String
            Get
                Return ResourceManager.GetString("frmName_msgMes_FileError2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgMes_Match() As String
            Get
                Return ResourceManager.GetString("frmName_msgMes_Match", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgMes_NotFound1() As String
            Get
                Return ResourceManager.GetString("frmName_msgMes_NotFound1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgMes_NotFound2() As String
            Get
                Return ResourceManager.GetString("frmName_msgMes_NotFound2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgMes_NotInput() As String
            Get
                Return ResourceManager.GetString("frmName_msgMes_NotInput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgMes_SDError() As String
            Get
                Return ResourceManager.GetString("frmName_msgMes_SDError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgTitle_AlreadyReg() As String
            Get
                Return ResourceManager.GetString("frmName_msgTitle_AlreadyReg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgTitle_Done() As String
            Get
                Return ResourceManager.GetString("frmName_msgTitle_Done", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgTitle_FailRead() As String
            Get
                Return ResourceManager.GetString("frmName_msgTitle_FailRead", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgTitle_FailUpdate() As String
            Get
                Return ResourceManager.GetString("frmName_msgTitle_FailUpdate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgTitle_FileError() As String
            Get
                Return ResourceManager.GetString("frmName_msgTitle_FileError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgTitle_Match() As String
            Get
                Return ResourceManager.GetString("frmName_msgTitle_Match", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgTitle_NotFound() As String
            Get
                Return ResourceManager.GetString("frmName_msgTitle_NotFound", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgTitle_NotInput() As String
            Get
                Return ResourceManager.GetString("frmName_msgTitle_NotInput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmName_msgTitle_SDError() As String
            Get
                Return ResourceManager.GetString("frmName_msgTitle_SDError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgMes_ChangeBoth() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgMes_ChangeBoth", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgMes_Done() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgMes_Done", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgMes_Failed() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgMes_Failed", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgMes_NotChangeBoth() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgMes_NotChangeBoth", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgMes_NotInput() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgMes_NotInput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgMes_NotInputP() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgMes_NotInputP", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgMes_OnlyPass() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgMes_OnlyPass", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgMes_OnlyU() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgMes_OnlyU", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgMes_PassError_Cur() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgMes_PassError_Cur", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgMes_PassError_New() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgMes_PassError_New", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgMes_PCharCnt() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgMes_PCharCnt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgMes_UCharCnt() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgMes_UCharCnt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgTitle_Confirm() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgTitle_Confirm", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgTitle_Done() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgTitle_Done", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgTitle_Failed() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgTitle_Failed", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgTitle_NotInput() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgTitle_NotInput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgTitle_PassError_Cur() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgTitle_PassError_Cur", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgTitle_PassError_New() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgTitle_PassError_New", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgTitle_PCharCnt() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgTitle_PCharCnt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPassSet_msgTitle_UCharCnt() As String
            Get
                Return ResourceManager.GetString("frmPassSet_msgTitle_UCharCnt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPasswd_lblMsg_Passwd() As String
            Get
                Return ResourceManager.GetString("frmPasswd_lblMsg_Passwd", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPasswd_lblMsg_User() As String
            Get
                Return ResourceManager.GetString("frmPasswd_lblMsg_User", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPasswd_msgMes() As String
            Get
                Return ResourceManager.GetString("frmPasswd_msgMes", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmPasswd_msgTitle() As String
            Get
                Return ResourceManager.GetString("frmPasswd_msgTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmRef_msgMes_Folder_NotExist() As String
            Get
                Return ResourceManager.GetString("frmRef_msgMes_Folder_NotExist", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmRef_msgMes_Folder_Select() As String
            Get
                Return ResourceManager.GetString("frmRef_msgMes_Folder_Select", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmRef_msgMes_SelectName() As String
            Get
                Return ResourceManager.GetString("frmRef_msgMes_SelectName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmRef_msgPara_DontDelete() As String
            Get
                Return ResourceManager.GetString("frmRef_msgPara_DontDelete", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmRef_msgTitle_Folder() As String
            Get
                Return ResourceManager.GetString("frmRef_msgTitle_Folder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmRef_msgTitle_SelectName() As String
            Get
                Return ResourceManager.GetString("frmRef_msgTitle_SelectName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property main_msgMes_DBError() As String
            Get
                Return ResourceManager.GetString("main_msgMes_DBError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property main_msgTitle_DBError() As String
            Get
                Return ResourceManager.GetString("main_msgTitle_DBError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RestoreDB_msgPara() As String
            Get
                Return ResourceManager.GetString("RestoreDB_msgPara", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sdFileSrch_msgMes_Done() As String
            Get
                Return ResourceManager.GetString("sdFileSrch_msgMes_Done", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sdFileSrch_msgMes_NoFile() As String
            Get
                Return ResourceManager.GetString("sdFileSrch_msgMes_NoFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sdFileSrch_msgPara_DifReg() As String
            Get
                Return ResourceManager.GetString("sdFileSrch_msgPara_DifReg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sdFileSrch_msgPara_Loading() As String
            Get
                Return ResourceManager.GetString("sdFileSrch_msgPara_Loading", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sdFileSrch_msgTitle_Done() As String
            Get
                Return ResourceManager.GetString("sdFileSrch_msgTitle_Done", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sdFileSrch_msgTitle_NoFile() As String
            Get
                Return ResourceManager.GetString("sdFileSrch_msgTitle_NoFile", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
