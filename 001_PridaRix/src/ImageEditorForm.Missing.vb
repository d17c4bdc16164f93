''' <summary>
''' AppUtilities creates an ImageEditorForm as its status window. Its own files are not in the
''' build yet (the large forms' issue); this piece joins them when they come in.
''' </summary>
Partial Public NotInheritable Class ImageEditorForm
    Inherits System.Windows.Forms.Form
End Class
