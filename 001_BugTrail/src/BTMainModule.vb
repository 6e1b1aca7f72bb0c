' Holds application-wide state shared by the forms and the data layer: connection settings, one
' reference slot per form, the signed-in user and current project, common message texts, and the
' database type. The sConnection class reads dbType, strAuthType, strSQLLogin, strSQLPwd and
' strUserIP from here, so these must be set before it builds connection strings or records logins.
' Two GiveMyDateTime overloads parse a date string by trying a fixed list of formats in turn.
Imports System
Imports System.Collections
Imports System.Security.Cryptography
Imports Microsoft.Win32

Friend Module BTMainModule
    Public strServerName As String
    ''' <summary>
    ''' Compared against the exact text "Windows" in sConnection.getCnString; any other value,
    ''' Nothing included, makes it use strSQLLogin and strSQLPwd as SQL Server credentials.
    ''' </summary>
    Public strAuthType As String
    Public strSQLLogin As String
    Public strSQLPwd As String
    Public p_frmMain As frmMain
    Public p_frmContacts As frmContacts
    Public p_frmCustomer As frmCustomer
    Public p_frmDefectLog As frmDefectlog
    Public p_frmDocument As frmDocument
    Public p_frmLogin As frmLogin
    Public p_frmModule As frmModule
    Public p_frmProgram As frmProgram
    Public p_frmProject As frmProject
    Public p_frmPreferences As frmPreferences
    Public p_frmSystemInformation As frmSystemInformation
    Public p_frmAbout As frmAbout
    Public p_frmNewCharts As frmNewCharts
    Public p_frmDefectStatus As frmDefectStatus
    Public p_frmRoleMaster As frmRoleMaster
    Public p_frmUserMaster As frmUserMaster
    Public p_frmUserProjects As frmUserProjects
    Public p_frmOtherMasters As frmOtherMasters
    Public p_frmStatusChange As frmStatusChange
    Public p_frmEditStatusOrder As frmEditStatusOrder
    Public p_frmUserActionList As frmUserActionList
    Public p_frmSCRemarks As frmSCRemarks
    Public p_frmDefectAttachments As frmDefectAttachments
    Public p_frmAdminOptions As frmAdminOptions
    Public p_frmSQLCredits As frmSQLCredits
    Public p_frmMailOptions As frmMailOptions

    Public p_UserName, p_DisplayName As String
    Public p_modUserId As Integer
    Public p_ProjectName As String
    Public p_ModuleName As String
    Public p_LoginTime As String

    ''' <summary>
    ''' Caption for the error message boxes shown by sConnection.getReader and getScalar.
    ''' </summary>
    Public p_Message As String = "Bug Trail Message"

    Public p_Assigned As String = "assigned"
    Public p_tlbPushed As ToolBarButton
    Public p_SplChrMsg As String = "The special character ( ' ) is not acceptable"

    Public p_OtherMastersOption As String = ""
    Public p_ActionItem As String
    Public p_InfoItem As String
    Public p_MainItem As String
    Public p_DefectID As String
    Public blnFromActionList As Boolean
    Public hDefectAttachments As Hashtable

    ''' <summary>
    ''' sConnection uses this value, with apostrophes doubled, as the LoginIp key of tblUserLog rows
    ''' when counting, adding and closing sessions.
    ''' </summary>
    Public strUserIP As String  ' for single login

#Region "Date Time Functions : Moved from frmsystemInfo for Network Problem"

    ''' <summary>
    ''' Tries each pattern in array order under en-US rules and stops at the first that parses. A
    ''' string valid for several patterns is read month-first, because the M/d patterns come before
    ''' dd/MM. The result is reformatted as dd-MMM-yyyy. If no pattern matches, or strDate is
    ''' Nothing so every attempt throws, the empty string is returned.
    ''' </summary>
    Public Function GiveMyDateTime(ByVal strDate As String) As String
        Dim formats() As String = {"M/d/y", "M/d/yy", "M/d/yyyy", "M/dd/yyyy", "MM/dd/yy", "yy/MM/dd", "yyyy-MM-dd", "dd-MMM-yy", "dd/MM/yyyy", "MM/dd/yyyy", "dd/MM/yy", "yyyy/MM/dd", "dd-MMM-yyyy"}

        Dim formatProvider As IFormatProvider = New System.Globalization.CultureInfo("en-US")
        Dim i As Integer = 0
        Dim blnInt As Boolean = False
        Dim strRet As String = ""
        While i < formats.Length AndAlso Not blnInt
            Try
                strRet = Format(Date.ParseExact(strDate.ToString, formats(i), formatProvider), "dd-MMM-yyyy")
                blnInt = True
            Catch
                i += 1
            End Try
        End While

        Return strRet

    End Function

    Public Function GiveMyDateTime(ByVal strDate As String, ByVal strRetWhat As String) As Date
        Dim formats() As String = {"M/d/y", "M/d/yy", "M/d/yyyy", "M/dd/yyyy", "MM/dd/yy", "yy/MM/dd", "yyyy-MM-dd", "dd-MMM-yy", "dd/MM/yyyy", "MM/dd/yyyy", "dd/MM/yy", "yyyy/MM/dd", "dd-MMM-yyyy"}

        Dim formatProvider As IFormatProvider = New System.Globalization.CultureInfo("en-US")
        Dim i As Integer = 0
        Dim blnInt As Boolean = False
        ' Convert.ToDateTime on a null string yields DateTime.MinValue, so that is what the caller
        ' gets when no format matches.
        Dim dtRet As DateTime = Convert.ToDateTime(CStr(Nothing))
        While i < formats.Length AndAlso Not blnInt
            Try
                dtRet = Date.ParseExact(strDate.ToString, formats(i), formatProvider)
                blnInt = True
            Catch
                i += 1
            End Try
        End While

        Return dtRet

    End Function
#End Region

    ''' <summary>
    ''' Selects the provider every sConnection method uses. The enum values 1 and 2 are also
    ''' compared as raw integers in getCnString.
    ''' </summary>
    Public dbType As db = db.msSql

    Public Enum db
        msSql = 1
        sqlLite = 2
    End Enum


    Public regStatus As String = ""
    Public trialLeft As Integer = 0

End Module
