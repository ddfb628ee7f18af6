Namespace DataAccess
Module Helper
    ''' <summary>
    ''' Copies each public property of Source onto the Target field of the same name. With
    ''' SkipMissing, names the target lacks are skipped; otherwise they throw.
    ''' </summary>
    Public Sub CopyProperties(ByVal Source As Object, ByVal Target As Object, ByVal SkipMissing As Boolean)
        For Each Prop In Source.GetType.GetProperties()
            Dim Field = Target.GetType.GetField(Prop.Name)
            If Field IsNot Nothing Then
                Field.SetValue(Target, Prop.GetValue(Source, Nothing))
            ElseIf Not SkipMissing Then
                Throw New MissingFieldException(Target.GetType.Name, Prop.Name)
            End If
        Next
    End Sub
End Module
End Namespace
