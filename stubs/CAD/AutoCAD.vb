' Stand-in for the AutoCAD API: only the members that the MEMORIALINCRA plug-in calls.
Namespace Autodesk.AutoCAD.ApplicationServices
    Public Class Application
        Public Shared ReadOnly Property DocumentManager As New DocumentCollection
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

Namespace Autodesk.AutoCAD.EditorInput
    Public Class Editor
    End Class
End Namespace
