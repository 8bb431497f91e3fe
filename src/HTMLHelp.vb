Option Explicit On

Module HTMLHelp

    ''' <summary>
    ''' Turns off What's This help: no help button in the form's caption.
    ''' </summary>
    Public Sub DisableWTH(ByVal frm As Form)

        frm.HelpButton = False

    End Sub

End Module
