''' <summary>
''' The custom sensor curve editor that btnLinT121_Click and btnLinK121_Click open.
''' </summary>
Public Class frmSensorCustom

    Public polys As New ArrayList
    Public max_segs As New ArrayList
    Public grado As Integer
    Public pcjc As ArrayList
    Public scalaxmin, scalaxmax, scalaymin, scalaymax As Single

    Public Sub New(ByVal owner As FormProceduraGuidata, ByVal nome As String, ByVal decX As Integer, ByVal decY As Integer,
                   ByVal xmin As Single, ByVal xmax As Single, ByVal ymin As Single, ByVal ymax As Single,
                   ByVal unitX As String, ByVal unitY As String, ByVal px() As Single, ByVal py() As Single, ByVal pseg() As Integer,
                   ByVal pgrado As Integer, ByVal cjc As Boolean, ByVal cjcx() As Single, ByVal cjcy() As Single, ByVal codice As Integer)
        grado = pgrado
    End Sub

    Public Function existDato(ByVal seg As Integer, ByVal ind As Integer) As Boolean
        Return seg < polys.Count AndAlso ind < CType(polys(seg), ArrayList).Count
    End Function

    Public Sub saveCfgFile(ByVal f As String)
    End Sub

    Public Sub saveCfgFileCJC(ByVal f As String)
    End Sub

End Class
