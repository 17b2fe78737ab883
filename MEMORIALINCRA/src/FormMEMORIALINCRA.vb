' Holds the state of a Windows Forms dialog that runs inside AutoCAD: parallel string arrays,
' small fixed-size arrays, two integer flags, and the drawing and editor that are active when the
' form is created; the constructor calls InitializeComponent, and Dispose releases the component
' container before the base form.
Imports System
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.GraphicsInterface


Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' An upper bound of 99999 gives 100000 elements (indexes 0 to 99999), so one index can address
    ''' matching entries across these arrays.
    ''' </summary>
    Dim XVERTICE(99999) As String
    Dim XPONTO(99999) As String
    Dim XDISTANCIA(99999) As String
    Dim XAZIMUTE(99999) As String
    Dim XCOORDX(99999) As String
    Dim XCOORDY(99999) As String
    Dim XCOORDZ(99999) As String
    Dim XSGX(99999) As String
    Dim XSGY(99999) As String
    Dim XSGZ(99999) As String
    Dim XSITUACAO(99999) As String
    Dim XCONFRONTA(99999) As String
    Dim XFESCALA(99999) As String
    Dim XLATITUDE(99999) As String
    Dim XLONGITUDE(99999) As String
    Dim XRAIO(99999) As String
    Dim XCOMP(99999) As String
    Dim XHANDLE(99999) As String
    ''' <summary>
    ''' These arrays have only 10000 elements, so an index above 9999 that works in the larger
    ''' arrays throws IndexOutOfRangeException here.
    ''' </summary>
    Dim XCOORDTLX(9999) As String
    Dim XCOORDTLY(9999) As String
    Dim XCOORDTLZ(9999) As String
    Dim XLATDEC(9999) As String
    Dim XLONDEC(9999) As String
    Dim XDISTUTM(9999) As String
    Dim XDISTTL(9999) As String
    Dim XAZMUTM(9999) As String
    Dim XAZMTL(9999) As String
    Dim XMETPOS(9999) As String
    Dim XTIPLIM(9999) As String
    Dim XCNS(9999) As String
    Dim XMATR(9999) As String
    Dim XDADOSPDF(9999) As String
    Dim XLPONTO(4) As String
    Dim XLSITUA(5) As String
    Dim XLCONFRO(4) As String
    Dim XLSITUAX(5) As String
    Dim XLCONFROX(4) As String
    Dim XLMC(7) As String
    Dim XLHE(1) As String
    Dim XLCC(5) As String
    Dim XLESC(19) As String
    Dim XLFOR(9) As String
    Dim XLDATUM(3) As String
    Dim XLNCDA(5) As String
    Dim XLNCDD(4) As String
    Dim XLNCDC(12) As String
    Dim XLNCDG(12) As String
    Dim XLNCDS(4) As String
    Dim XFLAGNORMAU As Integer = 0
    Dim XFLAGNORMAS As Integer = 0
    ''' <summary>
    ''' Field initializers run when an instance is built, so doc stays the drawing active at that
    ''' moment; if none is active, doc is Nothing and reading doc.Editor throws.
    ''' </summary>
    Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
    Dim ed As Editor = doc.Editor

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is False when called from the finalizer, where managed members must not be
        ' touched.
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, so the form's own resources are always released.
        MyBase.Dispose(Disposing)
    End Sub

End Class
