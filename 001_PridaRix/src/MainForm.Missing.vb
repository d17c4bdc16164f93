' What MainForm's pieces use and no piece declares, each in the form its uses need.
Partial Public NotInheritable Class MainForm
    Friend WithEvents modeSelector As ComboBox
End Class
