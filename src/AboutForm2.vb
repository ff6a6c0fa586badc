''' <summary>
''' About dialog that takes its window icon from RepForm when it loads, closes from its close
''' button, and opens a support URL held in the GeneralText resources through AppState.OpenPath.
''' </summary>
Public NotInheritable Class AboutForm2

#Region "Dialog Aspect And Initilization "

    Private Sub DialogAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = RepForm.Icon
    End Sub

#End Region 'Dialog Aspect And Initilization 

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SupportButton.Click
        ' The link is read from resources, so it can change without editing this code.
        Dim siteLink As String = Global.TextCrawler.My.Resources.GeneralText.msgUIRSiteUrl
        AppState.OpenPath(siteLink)
    End Sub

End Class
