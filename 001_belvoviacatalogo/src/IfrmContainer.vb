''' <summary>
''' The main window, as BelvoviaApplication registers and starts it.
''' </summary>
Public Interface IfrmContainer
End Interface

''' <summary>
''' A product form that the Unity container creates by name (frmCNVA).
''' </summary>
Public Interface IFrmProducts
End Interface
