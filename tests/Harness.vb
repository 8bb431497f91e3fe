Option Explicit On

Imports System.Reflection

''' <summary>
''' Runs the program as its Main does, against registry contents made for each test in a scratch
''' MONO_REGISTRY_PATH, and answers its message boxes.
''' </summary>
Module Harness

    Public Const KEY As String = "Software\Predator\Editor\Licensing Class"

    Sub New()
        ' Mono reads MONO_REGISTRY_PATH at the first registry call: never the machine's own registry.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()))
    End Sub

    ''' <summary>
    ''' Makes the key anew with the given name and value pairs ("" names the default value);
    ''' Nothing leaves no key at all.
    ''' </summary>
    Public Sub SetProviders(ByVal ParamArray nameValues() As String)
        Registry.LocalMachine.DeleteSubKeyTree("Software\Predator", False)
        If nameValues Is Nothing Then Return
        Using iKey = Registry.LocalMachine.CreateSubKey(KEY)
            For i = 0 To nameValues.Length - 1 Step 2
                iKey.SetValue(nameValues(i), nameValues(i + 1))
            Next
        End Using
    End Sub

    Public Function CurrentValue() As Object
        Using iKey = Registry.LocalMachine.OpenSubKey(KEY)
            Return iKey.GetValue("")
        End Using
    End Function

    ''' <summary>
    ''' Runs the program's entry point. onShown runs once on the shown dialog; message boxes are
    ''' closed and their texts kept in messages. Returns False when the dialog had to be closed
    ''' here, two seconds after onShown, because it stayed open.
    ''' </summary>
    Public Function RunProgram(ByVal onShown As Action(Of frmMain), ByVal messages As List(Of String)) As Boolean
        Dim failure As Exception = Nothing
        Dim ticksAfterShown As Integer = -1
        Dim closedHere As Boolean = False
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Try
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                        If Not TypeOf f Is frmMain Then
                            messages.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                            f.Close()
                        ElseIf ticksAfterShown = -1 AndAlso Application.OpenForms.Count = 1 Then
                            ticksAfterShown = 0
                            onShown(CType(f, frmMain))
                        ElseIf ticksAfterShown >= 0 Then
                            ticksAfterShown += 1
                            If ticksAfterShown > 20 Then closedHere = True : f.Close()
                        End If
                    Next
                Catch ex As Exception
                    failure = ex
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                        f.Close()
                    Next
                End Try
            End Sub
        timer.Start()
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        timer.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the dialog", failure)
        Return Not closedHere
    End Function

End Module
