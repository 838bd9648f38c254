Public NotInheritable Class AppHelper

    ''' <summary>
    ''' Seeds Visual Basic's random numbers, which name the copies that FileItem.Analyse saves.
    ''' </summary>
    Public Shared Sub Randomize()
        VBMath.Randomize()
    End Sub

End Class
