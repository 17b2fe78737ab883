' Exposes the MEMORIALINCRA ZwCAD command, which shows FormMEMORIALINCRA as a modal dialog and
' disposes it when it closes; the load and unload hooks do nothing.
Imports ZwSoft.ZwCAD.Runtime
Imports ZwSoft.ZwCAD.ApplicationServices
Imports ZwSoft.ZwCAD.DatabaseServices
Imports ZwSoft.ZwCAD.Geometry
Imports System.Windows
Imports System.Windows.Forms

Namespace MEMORIALINCRA
Public Class ClassMEMORIAL
    Implements IExtensionApplication

    Sub Initialize() Implements IExtensionApplication.Initialize
    End Sub

    Sub Terminate() Implements IExtensionApplication.Terminate
    End Sub

    ''' <summary>
    ''' Each run creates a new form, so nothing carries over between runs.
    ''' </summary>
    <CommandMethod("MEMORIALINCRA")> Public Sub NewCmd1()
        Dim FormularioMEMORIAL As New FormMEMORIALINCRA
        ZwSoft.ZwCAD.ApplicationServices.Application.ShowModalDialog(FormularioMEMORIAL)
        ' Runs only after the dialog closes; a form shown modally is not disposed on close.
        FormularioMEMORIAL.Dispose()
    End Sub

End Class
End Namespace
