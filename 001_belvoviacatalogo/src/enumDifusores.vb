''' <summary>
''' How a diffuser form opens its store window (frmAlmDif's third argument): Normal from the menu
''' as an MDI child, Proyecto (9) modally while a project line is being calculated.
''' </summary>
Public Enum tipoForm As Integer
    Normal = 0
    Proyecto = 9
End Enum

''' <summary>
''' Project a calculation form was opened for: NoP (0) means none, from the menu.
''' </summary>
Public Enum enumLlamaCalc As Integer
    NoP = 0
End Enum
