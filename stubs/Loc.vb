' Stand-in for one member of Mono's Microsoft.VisualBasic, compiled into IM4X3T so that the form's Loc(1)
' binds to it: in Binary mode Loc is the position of the last byte read, and Mono's gives one more once
' a read has reached the end of the file.
Module FileSystemLoc

    Public Function Loc(ByVal FileNumber As Integer) As Long
        Return Math.Min(FileSystem.Loc(FileNumber), FileSystem.LOF(FileNumber))
    End Function

End Module
