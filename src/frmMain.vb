' Lets the user choose which licensing class the editor loads, stored as the default value of a
' machine-wide registry key. On load the form reads every value under that key into a
' de-duplicated array, shows the current default as friendly text in a read-only box, and fills
' the combo box with the friendly text of each distinct value. Two matching Select Case tables,
' keyed by string resources, convert friendly text and stored class names in both directions. OK
' writes the chosen class back only when it changed, and the form closes on its first activation
' when no names were found.
Option Explicit On

Imports Microsoft.Win32
Imports System.Windows.Forms

Friend Class frmMain
    Inherits System.Windows.Forms.Form

    '------- object-level vars

    Private m_strDotNameArray() As String
    ''' <summary>
    ''' Makes sure the "nothing found" message from Activated is shown at most once, even if the
    ''' form is activated again before it closes.
    ''' </summary>
    Private m_bActivatedAtLeastOnce As Boolean

#Region "core form functions and button clicks"

    Private Sub StringPoke()

        Text = LoadString(101, "", "", "", "", "", "", "")
        lblLicense.Text = LoadString(102, "", "", "", "", "", "", "")
        lblCurrent.Text = LoadString(107, "", "", "", "", "", "", "")
        cmdHelp.Text = LoadString(103, "", "", "", "", "", "", "")
        OKButton.Text = LoadString(104, "", "", "", "", "", "", "")
        cmdCancel.Text = LoadString(105, "", "", "", "", "", "", "")

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

        ' Load has already run by the first activation, so a Nothing or empty array here means no
        ' licensing classes are available.
        If Not (m_strDotNameArray Is Nothing) AndAlso m_strDotNameArray.Length > 0 Then
            m_bActivatedAtLeastOnce = True
        Else
            If Not m_bActivatedAtLeastOnce Then
                m_bActivatedAtLeastOnce = True
                PMsgBox(LoadString(106, "", "", "", "", "", "", ""), MsgBoxStyle.OKOnly)
            End If 'NOT m_bActivatedAtLeastOnce
            m_bActivatedAtLeastOnce = True
            Me.Close()
        End If

    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click

        HTMLHelp.ShowHelp(Me)

    End Sub

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        Dim strNewValue As String

        ' With no item picked, message 113 is shown and the form stays open so the user can
        ' choose.
        If cmbLicense.SelectedIndex = -1 Then
            PMsgBox(LoadString(113, "", "", "", "", "", "", ""), MsgBoxStyle.OKOnly)
        Else
            ' The friendly texts are compared, so picking the current class closes the form
            ' without writing to the registry.
            If cmbLicense.Text <> txtCurrent.Text Then
                ' Text not found in the table passes through unchanged as the class name.
                strNewValue = GetDotNameFromUserText(cmbLicense.Text)
                With New CRegSettings
                    ' Passing vbNullString as the value name targets the key's default value, the
                    ' same value LoadComboBox reads as the current class.
                    .SaveMachineStringValue("Software\Predator\Editor\Licensing Class", vbNullString, strNewValue) ' HKLM
                End With
            End If
            Me.Close()
        End If

    End Sub

#End Region

#Region "key-up event"

    Private Sub frmMain_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        If eventArgs.KeyCode = System.Windows.Forms.Keys.F1 Then
            HTMLHelp.ShowHelp(Me)
        End If

    End Sub

#End Region

#Region "form load code"

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        '------- poke UI strings

        StringPoke()

        '------- disable the WTH (HTML Help's real evil twin)

        HTMLHelp.DisableWTH(Me)

        '------- center form

        CenterForm(Me)

        '------- reload picturebox images
        Me.Image1.Image = My.Resources.bmpAbout
        Me.Icon = My.Resources.icoForm

        '------- load combobox
        LoadComboBox()

    End Sub

    Private Sub LoadComboBox()

        Dim strValue As String
        Dim strUserText As String
        Dim strName As String
        Dim intIndex As Integer

        ' A present key with no values still returns True, but the array then has length zero and
        ' nothing is loaded.
        If PopulateDotNames() Then
            If m_strDotNameArray.Length > 0 Then

                With New CRegSettings
                    strValue = .GetMachineStringValue("Software\Predator\Editor\Licensing Class", vbNullString, "")

                    ' A stored name with no friendly text is shown raw.
                    txtCurrent.Text = GetUserTextFromDotName(strValue)
                    txtCurrent.ReadOnly = True
                    txtCurrent.BackColor = System.Drawing.SystemColors.Control

                    For Each strName In m_strDotNameArray

                        ' Skips the unused Nothing slots left when duplicates were dropped.
                        If Not strName Is Nothing Then

                            strUserText = GetUserTextFromDotName(strName)

                            intIndex = cmbLicense.Items.Add(strUserText)

                            ' Preselects the item matching the current class; if two items share
                            ' that text, the later one wins.
                            If strUserText = txtCurrent.Text Then
                                cmbLicense.SelectedIndex = intIndex
                            End If

                        End If

                    Next 'strName
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills m_strDotNameArray and reports success; a missing key makes OpenSubKey return Nothing,
    ''' so GetValueNames throws, the catch swallows it, and the result stays False with the array
    ''' Nothing.
    ''' </summary>
    Private Function PopulateDotNames() As Boolean

        Dim Result As Boolean = False
        Dim iKey As RegistryKey
        Dim strValue As String
        Dim strName As String
        Dim strValueNames() As String
        Dim intIndex As Integer

        '------- reset string array
        m_strDotNameArray = Nothing

        Try

            '------- open specified lm subkey containing the information we want
            iKey = Registry.LocalMachine.OpenSubKey("Software\Predator\Editor\Licensing Class")

            intIndex = 0

            ' The key's default value is listed too, under an empty name. For example, default "X"
            ' plus named values "X" and "Y" gives three names, and the array ends as X, Y,
            ' Nothing.
            strValueNames = iKey.GetValueNames
            ' ReDim to count minus one gives exactly one slot per value, and a zero-length array
            ' when there are none.
            ReDim m_strDotNameArray(strValueNames.Length - 1)

            For Each strName In strValueNames

                strValue = iKey.GetValue(strName)

                ' VB string equality treats Nothing as empty, and the slot being filled is always
                ' still Nothing, so an empty value is always judged a duplicate and never stored.
                If ValueIsUnique(strValue) Then
                    m_strDotNameArray(intIndex) = strValue
                    intIndex += 1
                End If

            Next 'strName

            iKey.Close()
            Result = True

        Catch 'error opening key, no values, etc.
        End Try

        Return Result

    End Function

    ''' <summary>
    ''' Maps friendly resource text back to a class name; it must stay the exact inverse of
    ''' GetUserTextFromDotName, or the saved class will not match what was shown.
    ''' </summary>
    Private Function GetDotNameFromUserText(ByVal strUserText As String) As String

        Dim strDotName As String = strUserText

        Select Case strUserText
            Case LoadString(108, "", "", "", "", "", "", "")
                strDotName = "PVEditorSIMLibrary.VEditorSIM"
            Case LoadString(109, "", "", "", "", "", "", "")
                strDotName = "PVDNCSIMLibrary.VEditorSIM"
            Case LoadString(110, "", "", "", "", "", "", "")
                strDotName = "PVVCNCSIMLibrary.VEditorSIM"
            Case LoadString(111, "", "", "", "", "", "", "")
                strDotName = "PVEditorSurfcamLibrary.VEditorSIM"
            Case LoadString(112, "", "", "", "", "", "", "")
                strDotName = "PVEditorTeksoftLibrary.VEditorSIM"
            Case LoadString(114, "", "", "", "", "", "", "")
                strDotName = "PVEditorSmartCAMLibrary.VEditorSIM"
            Case LoadString(115, "", "", "", "", "", "", "")
                strDotName = "PEditorBobCADLibrary.VEditorSIM"
            Case LoadString(116, "", "", "", "", "", "", "")
                strDotName = "PVCNCBobCADLibrary.VEditorSIM"
        End Select

        Return strDotName

    End Function

    ''' <summary>
    ''' Maps a stored class name to its localized friendly text; unknown names are returned as they
    ''' are.
    ''' </summary>
    Private Function GetUserTextFromDotName(ByVal strDotName As String) As String

        Dim strUserText As String = strDotName

        Select Case strDotName
            Case "PVEditorSIMLibrary.VEditorSIM"
                strUserText = LoadString(108, "", "", "", "", "", "", "")
            Case "PVDNCSIMLibrary.VEditorSIM"
                strUserText = LoadString(109, "", "", "", "", "", "", "")
            Case "PVVCNCSIMLibrary.VEditorSIM"
                strUserText = LoadString(110, "", "", "", "", "", "", "")
            Case "PVEditorSurfcamLibrary.VEditorSIM"
                strUserText = LoadString(111, "", "", "", "", "", "", "")
            Case "PVEditorTeksoftLibrary.VEditorSIM"
                strUserText = LoadString(112, "", "", "", "", "", "", "")
            Case "PVEditorSmartCAMLibrary.VEditorSIM"
                strUserText = LoadString(114, "", "", "", "", "", "", "")
            Case "PEditorBobCADLibrary.VEditorSIM"
                strUserText = LoadString(115, "", "", "", "", "", "", "")
            Case "PVCNCBobCADLibrary.VEditorSIM"
                strUserText = LoadString(116, "", "", "", "", "", "", "")
        End Select

        Return strUserText

    End Function

    ''' <summary>
    ''' Linear scan of the whole array, including its unfilled slots, so each check costs the full
    ''' array length.
    ''' </summary>
    Private Function ValueIsUnique(ByVal strValue As String) As Boolean

        Dim strTemp As String

        For Each strTemp In m_strDotNameArray
            If strTemp = strValue Then
                ValueIsUnique = False
                Exit Function
            End If
        Next 'strTemp

        ValueIsUnique = True

    End Function

#End Region

End Class
