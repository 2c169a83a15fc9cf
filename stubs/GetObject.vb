' Stands for the VB runtime's GetObject, whose attach to a running instance (path omitted) always fails under Mono.
Friend Module RunningObject
    ''' <summary>
    ''' With the path omitted, the running instance is the object that CreateObject finds for the
    ''' class; with a path the call goes on to Interaction.GetObject.
    ''' </summary>
    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If PathName Is Nothing Then Return CreateObject([Class])
        Return Interaction.GetObject(PathName, [Class])
    End Function
End Module
