Option Explicit On

Module HTMLHelp

    ''' <summary>
    ''' Turns off What's This help: no help button in the form's caption.
    ''' </summary>
    Public Sub DisableWTH(ByVal frm As Form)

        frm.HelpButton = False

    End Sub

    ''' <summary>
    ''' Shows the dialog's help page, which ships beside the program, in the system's help viewer.
    ''' </summary>
    Public Sub ShowHelp(ByVal frm As Form)

        Help.ShowHelp(frm, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EditorLicensingMgr.htm"))

    End Sub

End Module
