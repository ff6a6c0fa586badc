''' <summary>
''' Larger editor for one combo box. The owner links a combo with LinkedControl; what is typed in
''' EditText is written back to that combo, and the owner pushes the combo's text into EditText.
''' The window keeps its place, size and font size in MainMod.ZoomTextPoint/Size/FontSize.
''' </summary>
Public Class ZoomText

    Private m_Linked As ComboBox

    Public Sub New()
        InitializeComponent()
        If ZoomTextSize.Width > 0 Then
            Me.Location = ZoomTextPoint
            Me.Size = ZoomTextSize
        End If
        If ZoomTextFontSize > 0 Then
            EditText.Font = New Font(EditText.Font.FontFamily, ZoomTextFontSize)
        End If
    End Sub

    Public Property LinkedControl() As ComboBox
        Get
            Return m_Linked
        End Get
        Set(ByVal value As ComboBox)
            m_Linked = value
            If value IsNot Nothing Then EditText.Text = value.Text
        End Set
    End Property

    Private Sub EditText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles EditText.TextChanged
        If m_Linked IsNot Nothing AndAlso m_Linked.Text <> EditText.Text Then
            m_Linked.Text = EditText.Text
        End If
    End Sub

    Private Sub ZoomText_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.WindowState = FormWindowState.Normal Then
            ZoomTextPoint = Me.Location
            ZoomTextSize = Me.Size
        End If
        ZoomTextFontSize = CInt(EditText.Font.Size)
    End Sub

End Class
