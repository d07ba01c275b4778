' Saves the checked state of check boxes and radio buttons on a settings form under one per-user
' registry key, and reads it back either into the form or as a single Boolean flag. Only controls
' that sit directly inside a GroupBox on the form are visited, and each is stored under its
' control Name as the text "True" or "False". The readers treat a missing key or a missing value
' as True.
Imports System
Imports Microsoft.Win32

Public Class RegistryReader

    Public Shared Sub SaveValues(ByRef frm As System.Windows.Forms.Form)
        Dim rs As RegistryKey
        ' CreateSubKey opens the key, or creates it if it is absent, so saving also works when
        ' nothing has been saved before.
        rs = Registry.CurrentUser.CreateSubKey("Software\AlleRel\Feature_Rename\Settings")
        Dim ctrl As Windows.Forms.Control
        ' Controls placed outside any GroupBox, or nested more than one level deep, are neither
        ' saved here nor restored by SetForm.
        For Each ctrl In frm.Controls
            If TypeOf ctrl Is GroupBox Then
                Dim sCtrl As Windows.Forms.Control
                For Each sCtrl In ctrl.Controls
                    If TypeOf sCtrl Is CheckBox Then
                        rs.SetValue(sCtrl.Name, CType(sCtrl, CheckBox).Checked.ToString)
                    ElseIf TypeOf sCtrl Is RadioButton Then
                        rs.SetValue(sCtrl.Name, CType(sCtrl, RadioButton).Checked.ToString)
                    End If
                Next
            End If

        Next
        rs.Close()

    End Sub '---------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Stores any string under keyName in the same settings key, without looking at a form.
    ''' </summary>
    Public Shared Sub SaveKeyChm(ByRef keyName As String, ByRef PathName As String)
        Dim rs As RegistryKey
        rs = Registry.CurrentUser.CreateSubKey("Software\AlleRel\Feature_Rename\Settings")
        rs.SetValue(keyName, PathName)
        rs.Close()
    End Sub '--------------------------------------------------------------------------------------------------------------
    Public Shared Sub SaveKeyValue(ByRef frm As System.Windows.Forms.Form, ByRef keyName As String)
        Dim rs As RegistryKey
        rs = Registry.CurrentUser.CreateSubKey("Software\AlleRel\Feature_Rename\Settings")
        Dim ctrl As Windows.Forms.Control
        For Each ctrl In frm.Controls
            If TypeOf ctrl Is GroupBox Then
                Dim sCtrl As Windows.Forms.Control
                For Each sCtrl In ctrl.Controls
                    If TypeOf sCtrl Is RadioButton Then
                        ' Only the radio button whose Name equals keyName is written. Check boxes
                        ' are skipped, and if no name matches, nothing is stored.
                        If keyName = sCtrl.Name Then
                            rs.SetValue(sCtrl.Name, CType(sCtrl, RadioButton).Checked.ToString)
                        End If
                    End If
                Next
            End If
        Next
        rs.Close()
    End Sub '--------------------------------------------------------------------------------------------------------------
    Public Shared Function GetRegValue(ByRef keyName As String) As Boolean
        Dim rs As RegistryKey
        rs = Registry.CurrentUser.OpenSubKey("Software\AlleRel\Feature_Rename\Settings")
        ' When no settings have been saved yet, every flag reads as True.
        If rs Is Nothing Then Return True
        ' The stored text "True" or "False" converts to a Boolean. A value that is absent under an
        ' existing key also gives True.
        GetRegValue = CType(rs.GetValue(keyName, True),Boolean)
        rs.Close()
    End Function
    '---------------------------------------------------------------------------------------------------------
    Public Shared Sub SetForm(ByRef frm As System.Windows.Forms.Form)
        Dim rs As RegistryKey
        rs = Registry.CurrentUser.OpenSubKey("Software\AlleRel\Feature_Rename\Settings")
        ' Nothing saved yet: the designer defaults stay.
        If rs Is Nothing Then Return
        Dim ctrl As Windows.Forms.Control
        For Each ctrl In frm.Controls
            If TypeOf ctrl Is GroupBox Then
                Dim sCtrl As Windows.Forms.Control
                For Each sCtrl In ctrl.Controls
                    If TypeOf sCtrl Is CheckBox Then
                        ' A control with no saved value ends up checked, because GetValue falls
                        ' back to True.
                        CType(sCtrl, CheckBox).Checked = CType(rs.GetValue(sCtrl.Name, True),Boolean)
                    ElseIf TypeOf sCtrl Is RadioButton Then
                        CType(sCtrl, RadioButton).Checked = CType(rs.GetValue(sCtrl.Name, True),Boolean)
                    End If
                Next
            End If
        Next
        rs.Close()
    End Sub
End Class
