' Stand-in for the "winmgmts:" moniker of Visual Basic's GetObject, which needs COM and so always
' fails under Mono. Any other path goes on to Microsoft.VisualBasic.Interaction.GetObject.
Public Module WbemMoniker
    Public Function GetObject(ByVal PathName As String) As Object
        If PathName = "winmgmts:" Then
            Return New WbemScripting.SWbemServices
        End If
        Return Microsoft.VisualBasic.Interaction.GetObject(PathName)
    End Function
End Module
