''' <summary>
''' Shows the license state and lets the user enter an activation key. On load,
''' AppState.ReservedCount picks the view: 123 shows the stored key, and any other value shows the
''' trial group. Submitting the code box runs QLMValidate. That method normalizes the key and checks
''' it with a new Engine. It then sets ReservedCount to 101 for a trial, 123 for any other valid
''' license, or 0 on failure, and on success refreshes the main form and closes. Ctrl+Alt+L reveals
''' key entry from the full-version view.
''' </summary>
Public NotInheritable Class ActivationForm

#Region " Form Members "

    ''' <summary>
    ''' Replaced by a fresh Engine inside QLMValidate, so the reset button acts on whichever
    ''' instance the last validation created.
    ''' </summary>
    Private m_oQLM As Engine
    ''' <summary>
    ''' Passed unchanged to every validation call.
    ''' </summary>
    Private m_sPathSeed As String

#End Region

#Region " Constructor/Destructor "

    Public Sub New(ByRef oQLM As Engine, ByVal sPathSeed As String)
        MyBase.New()
        InitializeComponent()

        '--- Init the calling member
        m_oQLM = oQLM
        m_sPathSeed = sPathSeed
    End Sub

#End Region

#Region " Form Control Events "

    Private Sub KeyPressEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Swaps the groups so a key can be entered even after the full-version view was chosen on
        ' load.
        If e.Alt = True And e.Control = True And e.KeyCode = Keys.L Then
            ErrorGroupBox.Visible = False
            KeyGroupBox.Visible = True
            e.Handled = True
        End If
    End Sub

    Private Sub frmLic2_ActivateForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Forms.MainForm.Icon
        Me.Text = AppState.ResourceKeyA + "Lizenzdaten"
        If System.Windows.Forms.SystemInformation.HighContrast Then
            Me.ContentPanel.BackColor = System.Drawing.SystemColors.Control
        End If
        'Fall: Standard/Full => param LIC ist dann immer=123
        If AppState.ReservedCount = 123 Then
            Me.DetailsHeaderLabel.Text = "Vollversion freigeschaltet"
            ' Strings.Left returns the whole key when it has fewer than 12 characters.
            Dim sLicKeyStd = Strings.Left(m_oQLM.GetLicenseKey(), 12)
            sLicKeyStd = sLicKeyStd.ToUpper()
            Me.ErrorTextBox.Text = sLicKeyStd

            ErrorGroupBox.Visible = True
            KeyGroupBox.Visible = False
        Else
            TrialGroupBox.Visible = True
            ' Any negative value counts as expired and hides the close button; zero still takes
            ' the non-expired branch.
            If m_oQLM.GetLicenseRemainingMinutes() < 0 Then
                Me.ErrorLabel.Text = "Tage abgelaufen"
                Me.TrialCloseButton.Visible = False
            Else
                ' Only 101 fills the remaining-time text; 0 after a failed validation leaves the
                ' label as designed.
                If AppState.ReservedCount = 101 Then
                    Me.ErrorLabel.Text = "Trial verbleibende Tage: " + CStr(m_oQLM.GetLicenseRemainingMinutes()) + " Tage"
                    Me.TrialCloseButton.Visible = True
                    Me.OkButton.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validation
    ''' </summary>
    Private Overloads Sub QLMValidate(ByVal sLicKey As String)
        Try
            Dim bIsLicValid As Boolean = False
            Dim sInfo As String = String.Empty

            ' Example: " 12oO-X " becomes "1200-X" after trimming and both replacements.
            sLicKey = Trim(sLicKey)
            '--- Be sure to have no 0/O conversion problems
            sLicKey = sLicKey.Replace("O"c, "0"c) : sLicKey = sLicKey.Replace("o"c, "0"c)

            '--- Check key
            m_oQLM = New Engine
            If m_oQLM.QLMValidate(sLicKey, String.Empty, m_sPathSeed, bIsLicValid, sInfo) = True Then
                ' A successful check with no engine message still shows a default text.
                If sInfo = String.Empty Then
                    sInfo = "Serienummer is gecorrigeerd"
                End If
                MsgBox(sInfo, MsgBoxStyle.Information)
                If m_oQLM.IsTrialLicense() Then AppState.ReservedCount = 101 Else AppState.ReservedCount = 123

                ' Refreshes the main form before closing so it reflects the new ReservedCount.
                My.Forms.MainForm.ReUseFormula()
                Me.Close()
            Else
                MsgBox("FEIL: " + sInfo)
                ' Resets the state so the next load shows the trial group.
                AppState.ReservedCount = 0
            End If

        Catch ex As Exception
            ' ReservedCount is left unchanged and the form stays open for another attempt.
            MsgBox("Error validating key: " + ex.Message)

        End Try
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.Close()
    End Sub

    Private Sub butlic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrialCloseButton.Click
        Me.Close()
    End Sub

    Private Sub cmdOK2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitButton.Click
        QLMValidate(CodeTextBox.Text)
    End Sub

    Private Sub cmdOK4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupportButton.Click
        Dim sWebsite As String = "https://www.vendor.example/activate-license"
        AppState.OpenPath(sWebsite)
    End Sub

    Private Sub picLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoPictureBox.Click
        Dim sWebsite As String = "https://www.vendor.example/activate-license"
        AppState.OpenPath(sWebsite)
    End Sub

    Private Sub cmdOK5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButton.Click
        ' Leaves ReservedCount and the visible groups unchanged.
        m_oQLM.QLMUnvalidate()
    End Sub

#End Region

End Class
