''' <summary>
''' The start: a Unity container, the services of BelvoviaApplication and the main window.
''' </summary>
Module Program
  ''' <summary>
  ''' The BIM globals that frmContainer reads. A plain start leaves them empty, which is not the
  ''' BIM mode.
  ''' </summary>
  Public xIdioma As String = ""
  Public xForm As String = ""
  Public Server As Object = Nothing

  <STAThread>
  Sub Main()
    Application.EnableVisualStyles()
    Application.SetCompatibleTextRenderingDefault(False)
    BelvoviaApplication.ConfigureServices(New Unity.UnityContainer())
    BelvoviaApplication.Start("frmContainer")
  End Sub
End Module
