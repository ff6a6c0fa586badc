' Fills an about dialog from AppState on load: a version string built from the assembly version,
' then label and button visibility from ReservedCount and ReservedFlag. The other handlers close
' the form, pass a web address to AppState.OpenPath, show a help file from the startup folder, or
' open ucEdition modally.
Imports System.IO

Friend NotInheritable Class AboutForm

    Private Sub AboutForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = AppState.ResourceKeyA
        VersionTextBox.Text = "TagCrawler " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision
        If SystemInformation.HighContrast Then MainLayout.BackColor = SystemColors.Control


        ' A ReservedCount below 123 shows the warning and hides the activate label; 123 or more
        ' does the reverse.
        If AppState.ReservedCount < 123 Then
            WarningLabel.Visible = True
            ActivateLabel.Visible = False
        Else
            WarningLabel.Visible = False
            ActivateLabel.Visible = True
        End If

        ' Runs after the count check, so a False flag hides the activate label whatever the count.
        If AppState.ReservedFlag = False Then
            StatusLabel.Text = "Gastversion"
            StatusLabel.BackColor = Color.OliveDrab
            ActivateLabel.Visible = False
            OkButton.Visible = False
            PurchaseButton.Visible = True
        End If

    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub WebsiteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles WebsiteLink.LinkClicked
        Dim ZielURL As String = "http://www.textcrawler.example/"
        AppState.OpenPath(ZielURL)
    End Sub

    ''' <summary>
    ''' Both OK and the activate label route here, and it only closes the form.
    ''' </summary>
    Private Sub Neustart()
        Me.Close()
    End Sub
    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        Neustart()
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ' Any exception from ShowHelp is shown in a message box instead of propagating.
        Try
            System.Windows.Forms.Help.ShowHelp(Me, Path.Combine(Application.StartupPath, My.Resources.HelpFileName1))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PurchaseButton_Click(sender As Object, e As EventArgs) Handles PurchaseButton.Click
        ucEdition.ShowDialog(Me)
    End Sub

    Private Sub ActivateLabel_Click(sender As Object, e As EventArgs) Handles ActivateLabel.Click
        Neustart()
    End Sub
End Class
