Option Explicit On

Module modGeneral

    ''' <summary>
    ''' Returns string intID of the string table, with %1 ... %7 replaced by the arguments.
    ''' </summary>
    Public Function LoadString(ByVal intID As Integer, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String, ByVal s7 As String) As String

        Dim strText As String = My.Resources.ResourceManager.GetString("str" & intID)
        Dim strArgs() As String = {s1, s2, s3, s4, s5, s6, s7}
        Dim intIndex As Integer

        For intIndex = 1 To 7
            strText = strText.Replace("%" & intIndex, strArgs(intIndex - 1))
        Next 'intIndex

        Return strText

    End Function

    ''' <summary>
    ''' A message box with the dialog's caption.
    ''' </summary>
    Public Function PMsgBox(ByVal strText As String, ByVal intStyle As MsgBoxStyle) As MsgBoxResult

        Return MsgBox(strText, intStyle, LoadString(101, "", "", "", "", "", "", ""))

    End Function

    Public Sub CenterForm(ByVal frm As Form)

        With Screen.PrimaryScreen.WorkingArea
            frm.Left = .Left + (.Width - frm.Width) \ 2
            frm.Top = .Top + (.Height - frm.Height) \ 2
        End With

    End Sub

End Module
