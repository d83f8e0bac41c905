' Stand-in for NSUtils of the maker's common library ellenixCom, which no registry serves:
' only the members that zaltaLio calls.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Public Class NSUtils

    ''' <summary>
    ''' 既存のファイルの末尾に、指定の文字コードで追記します。
    ''' </summary>
    Public Shared Sub WriteAddText(ByVal path As String, ByVal text As String, ByVal encoding As Encoding)
        Using stream As New FileStream(path, FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
            stream.Seek(0, SeekOrigin.End)
            Using writer As New StreamWriter(stream, encoding)
                writer.Write(text)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' ファイル全体を指定の文字コードで読み込みます。他のコンピュータが追記中でも読めます。
    ''' </summary>
    Public Shared Function ReadText(ByVal path As String, ByVal encoding As Encoding) As String
        Using stream As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete)
            Using reader As New StreamReader(stream, encoding)
                Return reader.ReadToEnd()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' 目印より前の文字列を返します。目印が無ければ全体を返します。
    ''' </summary>
    Public Shared Function PickoutBefore(ByVal text As String, ByVal marker As String) As String
        Dim point As Integer = text.IndexOf(marker)
        If point = -1 Then Return text
        Return text.Substring(0, point)
    End Function

    Public Shared Function IsMatchPattern(ByVal text As String, ByVal pattern As String) As Boolean
        Return Regex.IsMatch(text, pattern)
    End Function

    ''' <summary>
    ''' パターンの最初のグループが拾った文字列を返します。
    ''' </summary>
    Public Shared Function PickoutText(ByVal text As String, ByVal pattern As String) As String
        Return Regex.Match(text, pattern).Groups(1).Value
    End Function

    Public Shared Sub MsgErr(ByVal message As String)
        MessageBox.Show(message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Shared Sub Log(ByVal message As String)
        Console.WriteLine(Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & message)
    End Sub

End Class
