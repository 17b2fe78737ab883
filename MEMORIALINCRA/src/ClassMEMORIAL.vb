' Registers a GrxCAD command, MEMORIALINCRA, that opens FormMEMORIALINCRA as a modal dialog and
' disposes it once the dialog closes.
Imports Microsoft.VisualBasic.ControlChars

Imports System.Data.DataTable
Imports System.Data.DataRow
Imports System.Data.DataColumn
Imports System.Data.DataView
Imports GrxCAD.GrxCADApp
Imports GrxCAD.Runtime
Imports GrxCAD.DatabaseServices
Imports GrxCAD.Geometry
Imports gmap


Public Class ClassMEMORIAL
    Implements GrxCAD.Runtime.IExtensionApplication


    ''' <summary>
    ''' Initialize and Terminate only satisfy IExtensionApplication, so loading or unloading the
    ''' plugin does nothing.
    ''' </summary>
    Private Sub Initialize() Implements GrxCAD.Runtime.IExtensionApplication.Initialize



    End Sub

    Private Sub Terminate() Implements GrxCAD.Runtime.IExtensionApplication.Terminate


    End Sub


    <CommandMethod("MEMORIALINCRA")> _
    Public Sub NewCmd1()
        Dim dlg As New FormMEMORIALINCRA ' crée nouvelle fiche
        GrxCAD.ApplicationServices.Application.ShowModalDialog(dlg)
        ' This runs only after ShowModalDialog returns, releasing the form once the user closes
        ' it.
        dlg.Dispose()
    End Sub

End Class
