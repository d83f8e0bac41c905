Imports System.IO
Imports System.Reflection
Imports System.Text

' The forms share one message loop and one settings instance, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms on files in a temporary folder. Message boxes are modal, so a timer
''' answers them: a message box's text is recorded and the box closed; an input box gets
''' <see cref="answer"/>.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "zaltaLio-" & Path.GetRandomFileName())
    Protected ReadOnly boxes As New List(Of String)
    Protected answer As String = ""
    Private WithEvents boxTimer As New Timer With {.Interval = 50, .Enabled = True}

    Public Sub New()
        Directory.CreateDirectory(dir)
    End Sub

    Private Sub boxTimer_Tick(sender As Object, e As EventArgs) Handles boxTimer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
            ' Mono's message box keeps its text in this field.
            Dim text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                boxes.Add(text.GetValue(box))
                box.Close()
            Else
                box.Controls.OfType(Of TextBox).Single().Text = answer
                box.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    Protected Function NewFile(name As String, text As String, Optional enc As Encoding = Nothing) As String
        Dim filePath = Path.Combine(dir, name)
        File.WriteAllText(filePath, text, If(enc, New UTF8Encoding(False)))
        Return filePath
    End Function

    Protected Shared Function Message(header As String, body As String) As String
        Return vbCrLf & FMUtils.MSG_SEP_TEXT & header & vbCrLf & FMUtils.MSG_META_SEP_TEXT & body & vbCrLf & FMUtils.MSG_EOM_TEXT
    End Function

    ''' <summary>Lets the forms handle what is pending: Shown, clicks, closing.</summary>
    Protected Shared Sub Pump()
        For i = 1 To 10
            Application.DoEvents()
        Next
    End Sub

    Protected Shared Function Popups() As List(Of FormPopR)
        Return Application.OpenForms.OfType(Of FormPopR).ToList()
    End Function

    ''' <summary>A FormChild watching the file as the MDI makes one, shown (so checked once).</summary>
    Protected Shared Function Watch(filePath As String, Optional needNotice As Boolean = False) As FormChild
        Dim config As New FormChild.FormChildConfig With {.m_filePath = filePath, .m_interval = 5,
            .m_intervalType = FormChild.ITVTYP.MIN, .m_encMode = FormChild.ENC.UTF8, .m_needNotice = needNotice}
        Dim child As New FormChild(config)
        child.Show()
        Pump()
        Return child
    End Function

    Protected Shared Sub CheckNow(child As FormChild)
        child.ButtonCheckNow.PerformClick()
        Pump()
    End Sub

    ''' <summary>The popup that a check opens once the text is appended to a watched file.</summary>
    Protected Function PopupOf(appended As String) As FormPopR
        Dim filePath = NewFile(Path.GetRandomFileName(), "")
        Dim child = Watch(filePath, True)
        File.AppendAllText(filePath, appended)
        CheckNow(child)
        Return Popups().Last()
    End Function

    ''' <summary>Makes the next getInstance load the settings file, as at the program's start.</summary>
    Protected Shared Sub RestartConfig()
        GetType(FMConfig).GetField("m_instance", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Pump()
        boxTimer.Dispose()
        Directory.Delete(dir, True)
    End Sub

End Class
