' Appends framed messages to an existing shared text file and reconnects to that file's network
' folder. WriteMessage wraps a body in a header (machine name, time, reply address from FMConfig,
' optional flag lines, version) and an end marker, then passes the whole block to
' NSUtils.WriteAddText. AccessSharedFile drops any current connection to the file's folder and
' opens a new one through mpr.dll. MsgInfo shows an information box with a fixed caption.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports ellenixCom.NSUtils

Public Class FMUtils

#Region "Constants"

    Friend Const MY_VERSION As String = "1.0.0"

    Friend Const LINE_SEP_TEXT As String = vbCrLf
    ''' <summary>
    ''' MSG_SEP_TEXT opens each message, MSG_META_SEP_TEXT ends its header, and MSG_EOM_TEXT closes
    ''' it, so a reader can split the file into messages on these lines.
    ''' </summary>
    Friend Const MSG_SEP_TEXT As String = "=====================================" & vbCrLf
    Friend Const MSG_META_SEP_TEXT As String = "-------------------------------------" & vbCrLf
    Friend Const MSG_EOM_TEXT As String = "--------------------------------[EOM]" & vbCrLf

#End Region

#Region "Properties"

    ''' <summary>
    ''' This is a shared, writable field, so a change here affects every caller that reads it later.
    ''' </summary>
    Friend Shared DEFAULT_ENC As Encoding = Encoding.UTF8

#End Region

#Region "Methods"


    Friend Shared Sub MsgInfo(ByVal message As String)

        MessageBox.Show(message, "ファイル更新のお知らせ | ellenixAT", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Friend Shared Sub WriteAddText(ByVal path As String, ByVal text As String, ByVal encoding As Encoding)
        ellenixCom.NSUtils.WriteAddText(path, text, encoding)
    End Sub

    Friend Shared Sub WriteMessage(ByVal path As String, ByVal msg As String, ByVal encoding As Encoding, _
                     Optional ByVal options As WriteMessageOptions = Nothing)

        ' The method only appends and never creates the file, so a missing or unreachable path
        ' fails here before anything is built.
        If Not File.Exists(path) Then Throw New Exception("ファイルにアクセスできないため、保存できません。：" & path)

        ' Passing Nothing is the same as passing options with both flags False, so no option lines
        ' are written.
        If IsNothing(options) Then options = New WriteMessageOptions()
        Dim sb As New StringBuilder
        ' The leading line break keeps the new block apart from whatever the file already ends
        ' with.
        sb.Append(LINE_SEP_TEXT)
        sb.Append(MSG_SEP_TEXT)
        sb.Append(" From: " & Environment.MachineName & LINE_SEP_TEXT)
        ' Now is turned to text with the current culture's format, so the time's layout can differ
        ' between machines.
        sb.Append(" at: " & Now & LINE_SEP_TEXT)
        sb.Append(" Reply-To: " & FMConfig.getInstance().FMReplyTo & LINE_SEP_TEXT)
        If options.isFusho Then sb.Append(WriteMessageOptions.IS_FUSHO_TEXT & vbCrLf)
        If options.isNores Then sb.Append(WriteMessageOptions.IS_NORES_TEXT & vbCrLf)
        sb.Append(" by: zaltaLio " & MY_VERSION & vbCrLf)
        sb.Append(MSG_META_SEP_TEXT)
        sb.Append(msg)
        sb.Append(LINE_SEP_TEXT)
        sb.Append(MSG_EOM_TEXT)

        WriteAddText(path, sb.ToString, encoding)

    End Sub

    Public Shared Function AccessSharedFile(ByVal path As String) As Boolean

        ' Only the folder is connected, not the file itself.
        Dim folder As String = New FileInfo(path).DirectoryName

        Dim password As String = ""
        Dim userName As String = ""

        Dim nr As NETRESOURCE = New NETRESOURCE()
        nr.dwScope = 2
        nr.dwType = RESOURCETYPE_ANY
        nr.dwDisplayType = RESOURCEDISPLAYTYPE_SHARE
        nr.lpLocalName = ""
        nr.lpRemoteName = folder
        nr.dwUsage = 0
        nr.lpComment = Nothing
        nr.lpProvider = Nothing
        ' The result of dropping the old connection is only logged; a failure here, such as there
        ' being no existing connection, does not stop the reconnect.
        Dim RetVar As Integer = WNetCancelConnection2(folder, True, False)

        If RetVar = 0 Then
            Log("rcode---------> " & RetVar)
        Else
            Log("error---------> " & RetVar)
        End If

        '接続と認証
        RetVar = WNetAddConnection3(0, nr, userName, password, CONNECT_INTERACTIVE)

        If RetVar = 0 Then
            Log("rcode2--------> " & RetVar)
        Else
            Log("error2--------> " & RetVar)
        End If

        ' True only when the add call returns 0; the cancel result plays no part.
        Return RetVar = 0

    End Function

#End Region

#Region "Inner classes"
    Friend Class WriteMessageOptions

        Friend Const IS_FUSHO_TEXT = " Option: 封書"
        Friend Const IS_NORES_TEXT = " Option: 返信不要"

        Friend isFusho As Boolean = False
        Friend isNores As Boolean = False

    End Class

    ''' <summary>
    ''' Field order and types follow the Win32 NETRESOURCE layout, because the structure is
    ''' marshalled by reference to the ANSI entry points declared below.
    ''' </summary>
    Private Structure NETRESOURCE
        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        Public lpLocalName As String
        Public lpRemoteName As String
        Public lpComment As String
        Public lpProvider As String
    End Structure

    Private Const RESOURCETYPE_ANY As Integer = 0
    Private Const RESOURCEDISPLAYTYPE_SHARE As Integer = &H3
    Private Const CONNECT_INTERACTIVE As Integer = &H8
    Private Const CONNECT_UPDATE_PROFILE As Integer = &H1

    Private Declare Function WNetAddConnection3 Lib "mpr.dll" Alias "WNetAddConnection3A" (ByVal hWndOwner As Integer, _
                                               ByRef netResource As NETRESOURCE, ByVal password As String, _
                                               ByVal Username As String, ByVal Flag As Integer) As Integer

    Private Declare Function WNetCancelConnection2 Lib "mpr.dll" Alias "WNetCancelConnection2A" (ByVal lpName As String, ByVal dwFlags As Boolean, _
                ByVal fForce As Boolean) As Integer
#End Region

End Class
