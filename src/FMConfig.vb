Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' アプリケーション設定。ユーザーのアプリケーションデータフォルダの zaltaLio\FMConfig.xml に保存します。
''' </summary>
Public Class FMConfig

    ''' <summary>
    ''' Cached single instance. It stays Nothing until the first getInstance call, and the tests
    ''' reset it through reflection to force a reload from disk.
    ''' </summary>
    Private Shared m_instance As FMConfig

    ''' <summary>
    ''' 返信先（Reply-To）
    ''' </summary>
    Public FMReplyTo As String = ""

    ''' <summary>
    ''' 書き込み先の履歴
    ''' </summary>
    Public FMTextPathList As New List(Of String)

    ''' <summary>
    ''' 唯一のインスタンス。初めて使うときに設定ファイルから読み込みます。
    ''' </summary>
    Public Shared Function getInstance() As FMConfig
        ' The file is read only on the first call. Later calls return the same object even if the
        ' file changes on disk.
        If IsNothing(m_instance) Then
            If File.Exists(GetFilePath()) Then
                Using reader As New StreamReader(GetFilePath())
                    ' XmlSerializer runs the default constructor first, so fields missing from the
                    ' XML keep their initializer values.
                    m_instance = New XmlSerializer(GetType(FMConfig)).Deserialize(reader)
                End Using
            Else
                m_instance = New FMConfig
            End If
        End If
        Return m_instance
    End Function

    Public Sub Save()
        Directory.CreateDirectory(Path.GetDirectoryName(GetFilePath()))
        ' StreamWriter truncates an existing file, so the new XML fully replaces the old settings.
        Using writer As New StreamWriter(GetFilePath())
            Dim serializer As New XmlSerializer(GetType(FMConfig))
            serializer.Serialize(writer, Me)
        End Using
    End Sub

    Private Shared Function GetFilePath() As String
        ' ApplicationData is the per-user roaming folder, so each user keeps separate settings.
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "zaltaLio", "FMConfig.xml")
    End Function

End Class
