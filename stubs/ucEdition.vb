''' <summary>
''' Stand-in for the edition (purchase) dialog that AboutForm's Purchase button opens: a billing
''' screen that is not part of this source. It opens as a plain empty dialog and sells nothing, so
''' the copy stays unpaid.
''' </summary>
Friend Class ucEdition
    Inherits System.Windows.Forms.Form
End Class
