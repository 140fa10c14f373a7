' Reads and writes named values in a fixed INI file kept in the application's startup folder,
' through the Windows profile-string functions. The public fields hold the section and key names
' that callers pass to GetValue and SetValue, so both methods resolve the same file and accept any
' section/key pair. Each call rebuilds the file path, so no call order is needed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class IniFile
    ''' <summary>
    ''' Buffer size given to GetPrivateProfileString, so a stored value is cut to fit 250 characters
    ''' including its terminating NUL.
    ''' </summary>
    Private Const mlngLength As Integer = 250

    Private Const mstrDefaultValue As String = ""
    Private Const mstrFileName As String = "hxtccsvr.ini"

    ''' <summary>
    ''' Overwritten with the full path on every GetValue and SetValue call; no other state is
    ''' carried between calls.
    ''' </summary>
    Private mstrIniFileName As String = ""

    ''' <summary>
    ''' Section names (APP_*) and key names (KEY_*) are plain public strings, so callers can change
    ''' them at run time before passing them in.
    ''' </summary>
    Public APP_PRINT As String = "Print"
    Public KEY_TOTOP As String = "ToTop"
    Public KEY_TOBOTTOM As String = "ToBottom"
    Public KEY_TOLEFT As String = "ToLeft"
    Public KEY_TORIGHT As String = "ToRight"
    Public KEY_LINECOUNT As String = "LineCount"
    Public KEY_ALIGN As String = "Align"
    Public KEY_PRINTTIMES As String = "PrintTimes"

    ''' <summary>
    ''' These keys have no initial text and hold Nothing until a caller assigns them.
    ''' </summary>
    Public KEY_BBJZ As String
    Public KEY_BiaoTouZt As String
    Public KEY_BiaoTouZtDx As String
    Public KEY_BiaoTiZt As String
    Public KEY_BiaoTiZtDx As String
    Public KEY_BbJzZt As String
    Public KEY_BbJzZtDx As String

    Public APP_MRJB As String = "MRJB"
    Public KEY_MRJB As String = "MRJB"
    Public KEY_ZR As String = "YESTERDAY"
    Public KEY_ZRSJ As String = "YESTERDAYTIME"
    Public KEY_MR As String = "TOMORROW"
    Public KEY_MRSJ As String = "TOMORROWTIME"
    Public KEY_SBQJGSJ As String = "SBQJGSJ"
    Public KEY_XBHJGSJ As String = "XBHJGSJ"
    Public KEY_FGZRJGSJ As String = "FGZRJGSJ"
    Public APP_DWMC As String = "DWMC"
    Public KEY_DWMC As String = "DWMC"
    Public APP_LANGUAGE As String = "LANGUAGE"
    Public KEY_LANGUAGE As String = "LANGUAGE"
    Public APP_BANKTRAN As String = "BANK"
    Public KEY_BANKTRAN As String = "BANKLANGUAGE"
    Public APP_FONT As String = "FONT"
    Public KEY_FONT As String = "FONTNAME"

    Public APP_READFILE As String = "READFILE"
    Public KEY_JH1 As String = "STARTJH"
    Public KEY_JH2 As String = "ENDJH"
    Public KEY_NIAN1 As String = "STARTNIAN"
    Public KEY_NIAN2 As String = "ENDNIAN"
    Public KEY_YUE1 As String = "STARTYUE"
    Public KEY_YUE2 As String = "ENDYUE"
    Public KEY_RI1 As String = "STARTRI"
    Public KEY_RI2 As String = "ENDRI"
    Public KEY_SHI1 As String = "STARTSHI"
    Public KEY_SHI2 As String = "ENDSHI"
    Public KEY_FEN1 As String = "STARTFEN"
    Public KEY_FEN2 As String = "ENDFEN"
    Public KEY_MIAO1 As String = "STARTMIAO"
    Public KEY_MIAO2 As String = "ENDMIAO"
    Public KEY_KH1 As String = "STARTKH"
    Public KEY_KH2 As String = "ENDKH"
    Public KEY_DELETE As String = "DELETE"

    '===============DataBase==================
    Public APP_DATA As String = "DATA"
    Public KEY_DSN As String = "DSN"
    Public KEY_SOURCE As String = "DATANAME"
    Public KEY_UID As String = "UID"
    Public KEY_PASS As String = "PASSWORD"
    Public KEY_SERVER As String = "SERVER"
    Public KEY_DRIVER As String = "DRIVER"

    Public APP_GZR As String = "GZR"
    Public KEY_ADAY As String = "ADAY"
    Public KEY_AVALUE As String = "ADAYVALUE"
    Public KEY_ADAYCD As String = "ADAYCD"
    Public KEY_ADAYZT As String = "ADAYZT"

    Public KEY_HDAY As String = "HDAY"
    Public KEY_HVALUE As String = "HDAYVALUE"
    Public KEY_HDAYCD As String = "HDAYCD"
    Public KEY_HDAYZT As String = "HDAYZT"

    Public APP_JBKCSJ As String = "JBSJ"

    Public APP_CAIJI As String = "CAIJI"
    Public KEY_LX As String = "LX"

    Public APP_TIME As String = "TIME"
    Public KEY_TIME1 As String = "TIME1"
    Public KEY_TIME2 As String = "TIME2"

    Public APP_CURRENTUSER As String = "CURRENTUSER"
    Public KEY_CURRENTUSER As String = "USER"


    ''' <summary>
    ''' Returns the trimmed stored text, or strDefaultValue when the entry is blank or missing,
    ''' since the API reports both the same way.
    ''' </summary>
    Public Function GetValue(ByVal strAppName As String, ByVal strKeyName As String, Optional ByVal strDefaultValue As String = mstrDefaultValue) As String
        ' Any run-time error is skipped, so a failure falls through to whatever strValue holds at
        ' that point.
        On Error Resume Next
        Dim lngRet As Long
        Dim strTemp As String
        Dim strValue As String
        Dim intAsc As Integer
        Dim int1 As Integer

        ' The path comes from PathAdd with the startup folder and the fixed file name.
        mstrIniFileName = PathAdd(Application.StartupPath, mstrFileName)
        'Init strTemp
        strTemp = New String(CChar(" "), 255)
        ' The API copies the value plus a NUL terminator into the space-filled buffer, e.g. "abc",
        ' NUL, then leftover spaces.
        lngRet = GetPrivateProfileString(strAppName, strKeyName, "", strTemp, mlngLength, mstrIniFileName)
        'If error happened , then Return Default Value
        If Trim(strTemp) = "" Or Asc(strTemp) = 0 Then
            strValue = strDefaultValue
        Else
            strValue = Trim(strTemp)
        End If

        'lngRet returns number of characters - we don't use it
        'since GetPrivateProfileString doesn't differentiate between
        'entry that's blank and entry that doesn't exist

        strValue = Trim(strValue)
        ' Cuts at the first NUL: "abc" plus NUL, once trimmed, is four characters, and the NUL at
        ' position 4 leaves Left(strValue, 3) = "abc".
        For int1 = 1 To Len(strValue)
            intAsc = Asc(Mid(strValue, int1, 1))
            If intAsc = 0 Then
                strValue = Left(strValue, int1 - 1)
                Return strValue
            End If
        Next int1
        Return strValue
    End Function
    Public Sub SetValue(ByVal strAppName As String, ByVal strKeyName As String, ByVal strKeyValue As String)
        Dim lngRet As Long
        'Save the value
        mstrIniFileName = PathAdd(Application.StartupPath, mstrFileName)
        ' Creates or updates the entry in the same startup-folder file; the return code is not
        ' checked, so a failed write is silent.
        lngRet = WritePrivateProfileString(strAppName, strKeyName, strKeyValue, mstrIniFileName)
    End Sub
End Class
