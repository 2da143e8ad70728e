' Helpers for an MDI application that open or surface the project window (frmProyecto), ask it to
' refresh its lines, and have the container reload project data. They also grant the built-in
' Users group Modify rights on a folder or file, and open any form by its type name. The project
' helpers search the container's MDI children and act on the first frmProyecto found.
Option Compare Text
Namespace cosas

Public Class clsCosas
    Public Sub New()
    End Sub
    ''' <summary>
    ''' If a frmProyecto is already open in the container, it is shown, focused and restored to
    ''' normal size, and no second copy is made. Otherwise a new one is opened as a child.
    ''' </summary>
    Public Sub abrePro(ByVal mi As frmContainer)
        For Each ifrm As Form In mi.MdiChildren
            If TypeOf ifrm Is frmProyecto Then
                Dim elProyecto = CType(ifrm, frmProyecto)
                elProyecto.Show()
                elProyecto.Focus()
                elProyecto.WindowState = FormWindowState.Normal
                Return
            End If

        Next
        Dim nfrma As New frmProyecto
        nfrma.MdiParent = mi
        nfrma.Show()
        nfrma.Focus()

    End Sub
    ''' <summary>
    ''' Same as the overload above, but it starts from a child form and uses its container. mi must
    ''' have an MdiParent, or the loop throws.
    ''' </summary>
    Public Sub abrePro(ByVal mi As Form)
        For Each ifrm As Form In mi.MdiParent.MdiChildren
            If TypeOf ifrm Is frmProyecto Then
                Dim elProyecto = CType(ifrm, frmProyecto)
                elProyecto.Show()
                elProyecto.Focus()
                elProyecto.WindowState = FormWindowState.Normal
                Return
            End If

        Next
        Dim nfrma As New frmProyecto
        nfrma.MdiParent = mi.MdiParent
        nfrma.Show()
        nfrma.Focus()


    End Sub
    ''' <summary>
    ''' Disposes every open project child, then shows a new project form modally outside the MDI
    ''' container. It disposes that form once the dialog closes, then has the container reload
    ''' project data. MdiChildren returns an array, so disposing inside the loop does not disturb
    ''' it.
    ''' </summary>
    Public Sub abreProDia(ByVal mi As Form)
        For Each ifrm As Form In mi.MdiParent.MdiChildren
            If TypeOf ifrm Is frmProyecto Then
                ifrm.Dispose()
            End If

        Next
        Dim nfrma As New frmProyecto
        nfrma.ShowDialog()
        nfrma.Dispose()

        revisaPrincipal(mi)

    End Sub
    ''' <summary>
    ''' Calls Lineas on the first project child among the siblings of llamado when it is given,
    ''' otherwise among the siblings of mi. Any error is ignored. One-argument calls bind to the
    ''' overload below, since Visual Basic prefers the candidate that omits no optional arguments.
    ''' </summary>
    Public Sub revisaLP(ByVal mi As Form, Optional llamado As Form = Nothing)
        Try
            If Not IsNothing(llamado) Then
                For Each ifrm As Form In llamado.MdiParent.MdiChildren
                    If TypeOf ifrm Is frmProyecto Then
                        Dim elProyecto = CType(ifrm, frmProyecto)
                        CType(elProyecto, frmProyecto).Lineas()
                        Return
                    End If

                Next
            Else
                For Each ifrm As Form In mi.MdiParent.MdiChildren
                    If TypeOf ifrm Is frmProyecto Then
                        Dim elProyecto = CType(ifrm, frmProyecto)
                        CType(elProyecto, frmProyecto).Lineas()
                        Return
                    End If

                Next
            End If
        Catch ex As Exception
        End Try

    End Sub
    Public Sub revisaLP(ByVal mi As Form)
        Try
            For Each ifrm As Form In mi.MdiParent.MdiChildren
                If TypeOf ifrm Is frmProyecto Then
                    Dim elProyecto = CType(ifrm, frmProyecto)
                    CType(elProyecto, frmProyecto).Lineas()
                    Return
                End If

            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Does nothing unless mi is hosted in a frmContainer.
    ''' </summary>
    Public Sub revisaPrincipal(ByVal mi As Form)
        If Not IsNothing(mi.MdiParent) Then
            If TypeOf mi.MdiParent Is frmContainer Then
                CType(mi.MdiParent, frmContainer).datosProyecto()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Adds an Allow rule for Modify to the folder's existing ACL. With InheritOnly plus container
    ''' and object inheritance, the rule reaches subfolders and files inside the folder but not the
    ''' folder itself. Any failure is ignored.
    ''' </summary>
    Public Sub aSegDir(ByVal ruta As String)
        Try
            Dim folder As String = ruta
            Dim securi As New System.Security.AccessControl.DirectorySecurity()
            ' The built-in Users SID is resolved to its local account name so the rule also works on
            ' non-English Windows.
            Dim m As New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.BuiltinUsersSid, Nothing)
            Dim users As String = m.Translate(GetType(System.Security.Principal.NTAccount)).ToString
            securi = System.IO.Directory.GetAccessControl(folder)
            securi.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(users, System.Security.AccessControl.FileSystemRights.Modify,
            System.Security.AccessControl.InheritanceFlags.ContainerInherit Or System.Security.AccessControl.InheritanceFlags.ObjectInherit,
            System.Security.AccessControl.PropagationFlags.InheritOnly, System.Security.AccessControl.AccessControlType.Allow))
            System.IO.Directory.SetAccessControl(folder, securi)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' File counterpart of aSegDir, resolving the Users account name the same way.
    ''' </summary>
    Public Sub aSegFile(ByVal ruta As String)
        Try
            Dim folder As String = ruta
            Dim securi As New System.Security.AccessControl.FileSecurity()
            Dim m As New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.BuiltinUsersSid, Nothing)
            Dim users As String = m.Translate(GetType(System.Security.Principal.NTAccount)).ToString
            securi = System.IO.File.GetAccessControl(folder)
            ' Modify for the built-in Users group on this single file, with no inheritance. Errors
            ' are swallowed.
            securi.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(users, System.Security.AccessControl.FileSystemRights.Modify,
            System.Security.AccessControl.InheritanceFlags.None, System.Security.AccessControl.PropagationFlags.None, System.Security.AccessControl.AccessControlType.Allow))
            System.IO.File.SetAccessControl(folder, securi)
        Catch ex As Exception

        End Try
    End Sub
    Public Sub cargaFrm(ByVal frm As String, Optional ByVal mi As Form = Nothing)
        Try
            ' frm is a type name under belvovia.catalogo, such as "frmX" for
            ' belvovia.catalogo.frmX. An unknown name makes CreateInstance throw, and the message
            ' box shows the error.
            Dim nfrma As Form = CType(Activator.CreateInstance(System.Reflection.Assembly.GetExecutingAssembly.GetType("belvovia.catalogo." & frm)), Form)
            ' With a container, a form whose type name matches one already open there is refused,
            ' and the new instance, already constructed, is disposed. Otherwise the form becomes a
            ' child. Without a container it opens as a top-level window.
            If Not IsNothing(mi) Then
                For Each tip As Form In mi.MdiChildren
                    If TypeName(tip) = TypeName(nfrma) Then
                        MsgBox("Ya tiene una instancia a ese Formulario")
                        nfrma.Dispose()
                        Return
                    End If

                Next
                nfrma.MdiParent = mi

            End If
            nfrma.Show()
            nfrma.BringToFront()
            nfrma.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


End Class
End Namespace
