' Stand-in for the GrxCAD API: only the members that the MEMORIALINCRA plug-in calls.
Namespace GrxCAD.Runtime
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

Namespace GrxCAD.ApplicationServices
    Public Class Application
        Public Shared Sub ShowModalDialog(formToShow As System.Windows.Forms.Form)
            formToShow.ShowDialog()
        End Sub
    End Class
End Namespace
