' Stand-in for the ZwCAD API: only the members that the ZwCAD version of MEMORIALINCRA calls, and a
' type in each namespace that its C# form imports.
Namespace ZwSoft.ZwCAD.Runtime
    Public Interface IExtensionApplication
        Sub Initialize()
        Sub Terminate()
    End Interface

    ''' <summary>
    ''' Names a command; the stand-in CAD reads the name from the attribute's data.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Method)>
    Public Class CommandMethodAttribute
        Inherits Attribute
        Public Sub New(globalName As String)
        End Sub
    End Class
End Namespace

Namespace ZwSoft.ZwCAD.ApplicationServices
    Public Class Application
        Public Shared ReadOnly Property DocumentManager As New DocumentCollection

        Public Shared Sub ShowModalDialog(formToShow As System.Windows.Forms.Form)
            formToShow.ShowDialog()
        End Sub
    End Class

    ''' <summary>
    ''' The stand-in has one open drawing.
    ''' </summary>
    Public Class DocumentCollection
        Public ReadOnly Property MdiActiveDocument As New Document
    End Class

    Public Class Document
        Public ReadOnly Property Editor As New EditorInput.Editor
    End Class
End Namespace

Namespace ZwSoft.ZwCAD.EditorInput
    Public Class Editor
    End Class
End Namespace

' The C# form imports these namespaces and uses nothing in them; a namespace exists only through a type.
Namespace ZwSoft.ZwCAD.DatabaseServices
    Friend Class NamespaceMarker
    End Class
End Namespace
Namespace ZwSoft.ZwCAD.Geometry
    Friend Class NamespaceMarker
    End Class
End Namespace
Namespace ZwSoft.ZwCAD.Internal
    Friend Class NamespaceMarker
    End Class
End Namespace
Namespace ZwSoft.ZwCAD.Windows
    Friend Class NamespaceMarker
    End Class
End Namespace
