' Stand-in for NSFormUtils of the maker's common library ellenixCom, which no registry serves:
' only the member that zaltaLio calls.
Public Class NSFormUtils

    ''' <summary>
    ''' 一方のコントロールを隠し、もう一方を使える状態で表示します。
    ''' </summary>
    Public Shared Sub SwitchControl(ByVal hidden As Control, ByVal shown As Control)
        hidden.Visible = False
        shown.Enabled = True
        shown.Visible = True
        shown.Focus()
    End Sub

End Class
