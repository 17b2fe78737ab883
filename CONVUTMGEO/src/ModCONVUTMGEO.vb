Public Module ModCONVUTMGEO
    ''' <summary>
    ''' What closed FormCONVUTMGEO: 0 SAIR, 1 select a point, 2 indicate a point, 3 mark the UTM point.
    ''' </summary>
    Public XTIPO As Integer
    ''' <summary>
    ''' The UTM point as the form's "0.000" text.
    ''' </summary>
    Public XUTMX, XUTMY As String
End Module
