''' <summary>
''' A fresh copy of the shipped database (galery/zFile.skc beside the tests) for each test.
''' </summary>
Public Class BaseDatos
    Implements IDisposable

    Public ReadOnly Disco As String

    Public Sub New()
        ' Each instance gets its own folder named with a new Guid, so two instances never share a
        ' database file.
        Dim carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "datos.Tests." & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(carpeta)
        Disco = IO.Path.Combine(carpeta, "xFile.skc")
        IO.File.Copy(Shipped, Disco)
    End Sub

    Public Shared ReadOnly Property Shipped As String
        Get
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "galery", "zFile.skc")
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' The whole folder is deleted, not only the file. An IOException is swallowed, which
            ' leaves the folder behind instead of failing the test.
            IO.Directory.Delete(IO.Path.GetDirectoryName(Disco), True)
        Catch ex As IO.IOException
        End Try
    End Sub
End Class
