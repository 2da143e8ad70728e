' Sets up the Unity container and launches the Windows Forms application from it.
' ConfigureServices keeps the container in shared state and registers the CNVA service, the
' product form, two named product-file providers and the container form. Start reads that stored
' container, so ConfigureServices must run first. Start also sets a fixed number and date culture
' before it runs the resolved form as the main message loop.
Imports Unity

Public Class BelvoviaApplication
  Private Shared _instance As BelvoviaApplication
  Private Shared _status As Integer
  Private Shared _unityContainer As Unity.IUnityContainer
  Private Shared _application As System.Windows.Forms.Application

  Public Shared ReadOnly Property Instance As BelvoviaApplication
      Get
          Return _instance
      End Get
  End Property

  Public Shared ReadOnly Property UnityContainer As Unity.IUnityContainer
      Get
          Return _unityContainer
      End Get
  End Property

  Public Shared Property Status As Integer
      Get
          Return _status
      End Get
      Set(value As Integer)
          _status = value
      End Set
  End Property

  Public Shared ReadOnly Property Application As System.Windows.Forms.Application
      Get
          Return _application
      End Get
  End Property

  Public ReadOnly Property Name As String
      Get
          Return "BelvoviaApplication"
      End Get
  End Property

  Public Shared Sub ConfigureServices(container As IUnityContainer, Optional options As String = "")
    _unityContainer = container
    container.RegisterType(Of SelroLix.CNVA.ICNVA, SelroLix.CNVA.clsCNVA)()
    ' Named and transient, so each resolve gives a new form whose constructor receives a freshly
    ' resolved ICNVA.
    container.RegisterType(Of IFrmProducts, frmCNVA)("frmCNVA", New Unity.Lifetime.TransientLifetimeManager(), New Unity.Injection.InjectionConstructor(New Unity.Injection.ResolvedParameter(Of SelroLix.CNVA.ICNVA)()))
    container.RegisterType(Of filemanager.IProductFiles, filemanager.CnvaFiles)("frmCNVAFiles")
    container.RegisterType(Of filemanager.IProductFiles, filemanager.AqsFiles)("frmAQSFiles")

    container.RegisterType(Of IfrmContainer, frmContainer)("frmContainer")
  End Sub

  Public Shared Sub Start(frmName As String)
    ConfigureCulture()
    ' frmName must match a name registered in ConfigureServices, such as "frmContainer"; the
    ' result is cast to Form, so the registered type must derive from it.
    Dim frmContainerInstance = _unityContainer.Resolve(Of IfrmContainer)(frmName)
    System.Windows.Forms.Application.Run(CType(frmContainerInstance, Form))
  End Sub

  Private Shared Sub ConfigureCulture()
    ' Works on a copy because the current culture can be read-only; with the settings below,
    ' 1234.5 prints as "1.234,5" and dates print day-month-year.
    Dim culture As System.Globalization.CultureInfo = System.Windows.Forms.Application.CurrentCulture.Clone
    culture.NumberFormat.NumberDecimalSeparator = ","
    culture.NumberFormat.NumberGroupSeparator = "."
    culture.DateTimeFormat.ShortDatePattern = "dd-MM-yyyy"
    System.Threading.Thread.CurrentThread.CurrentCulture = culture
  End Sub
  Public Shared Function ParseLanguage(language As String) As String
    Dim result As String = language
    Dim allowedLanguagesRegExp As String = "es|hu|nl|it|pl"
    ' A substring search in the list text: "NL" lowers to "nl", is found and becomes "EN", while
    ' "de" is returned unchanged.
    If allowedLanguagesRegExp.Contains(language.ToLower) Then
      result = "EN"
    End If
    Return result
  End Function

End Class

Public Interface IFrmCNVA
  Function GetFormGuid() As Guid
End Interface
