Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime

Public Class ClassCONVUTMGEO
    Implements IExtensionApplication

    Sub Initialize() Implements IExtensionApplication.Initialize
    End Sub

    Sub Terminate() Implements IExtensionApplication.Terminate
    End Sub

    ''' <summary>
    ''' Shows the converter, then does the CAD part of the button that closed it: for a selected or
    ''' indicated point the form opens again with it; a marked point is drawn and ends the command.
    ''' </summary>
    <CommandMethod("CONVUTMGEO")> Public Sub NewCmd1()
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Do
            Using form As New FormCONVUTMGEO
                Application.ShowModalDialog(form)
            End Using
            Dim pt As Point3d
            Select Case XTIPO
                Case 1
                    Dim res As PromptEntityResult = doc.Editor.GetEntity("Selecione o ponto: ")
                    If res.Status <> PromptStatus.OK Then Exit Do
                    Using tr As Transaction = doc.Database.TransactionManager.StartTransaction()
                        pt = CType(tr.GetObject(res.ObjectId, OpenMode.ForRead), DBPoint).Position
                    End Using
                Case 2
                    Dim res As PromptPointResult = doc.Editor.GetPoint("Indique o ponto: ")
                    If res.Status <> PromptStatus.OK Then Exit Do
                    pt = res.Value
                Case 3
                    Using tr As Transaction = doc.Database.TransactionManager.StartTransaction()
                        Dim space As BlockTableRecord = tr.GetObject(doc.Database.CurrentSpaceId, OpenMode.ForWrite)
                        Dim point As New DBPoint(New Point3d(Val(XUTMX), Val(XUTMY), 0))
                        space.AppendEntity(point)
                        tr.AddNewlyCreatedDBObject(point, True)
                        tr.Commit()
                    End Using
                    Exit Do
                Case Else
                    Exit Do
            End Select
            ' The form's Load reads the point back and opens in UTM-to-geographic mode.
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(MICREG)
                key.SetValue("VXUTMX", Format(pt.X, "0.000"))
                key.SetValue("VXUTMY", Format(pt.Y, "0.000"))
            End Using
        Loop
    End Sub

End Class
