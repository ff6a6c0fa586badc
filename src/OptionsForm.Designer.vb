<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class OptionsForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _componentsContainer IsNot Nothing Then
            _componentsContainer.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private _componentsContainer As System.ComponentModel.IContainer

    Public WithEvents _helpToolTip As System.Windows.Forms.ToolTip

    Private _headerFont As Drawing.Font
    Private _bodyFont As Drawing.Font
    Private _captionFont As Drawing.Font

End Class
