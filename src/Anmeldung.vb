' Dialog that checks the code typed into the second text box against ActiveCode; on a match it
' stores GesamteSerialNumber in the user settings and saves them, and on a mismatch or cancel it
' exits the application. The settings file is made writable only for the save, then set read-only
' again.
Imports System.IO
Imports System.Configuration


Class Anmeldung
   
    Public cfg As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal)
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        My.Settings.ActiveCode = TextBoxAnmeldung2.Text
        ' String.Compare is case-sensitive here, and 0 means an exact match.
        If String.Compare(ActiveCode, My.Settings.ActiveCode) = 0 Then
            My.Settings.SerialNumber = GesamteSerialNumber
            ' Saving to a read-only file would fail, so the attribute is cleared first and
            ' restored afterwards.
            SetFileReadAccess(cfg.FilePath, False)
            My.Settings.Save()
            SetFileReadAccess(cfg.FilePath, True)
            Me.Close()

            Dim pProjektMaske As New ProjektMaske
            MsgBox("The activation was successful!", MsgBoxStyle.Information)
        Else
            MsgBox("The activation code is incorrect!", MsgBoxStyle.Critical)
            Application.Exit()
        End If


    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Application.Exit()
    End Sub

    
    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LabelAnmeldung2.Text = "PIN-CODE:   " & ShortCode

    End Sub

  
    ''' <summary>
    ''' Does nothing when the file does not exist yet.
    ''' </summary>
    Sub SetFileReadAccess(ByVal FileName As String, ByVal SetReadOnly As Boolean)
        Dim FileAttributes As FileInfo
        FileAttributes = New FileInfo(FileName)      ' FileName ohne Attributdefinition
        ' legt die File.attributes als ReadOnly bzw. überschreibfähig fest
        If File.Exists(FileName) Then
            FileAttributes.IsReadOnly = SetReadOnly
        End If
    End Sub


End Class
