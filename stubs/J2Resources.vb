' Stand-in for the host's library J2Resources: the names of its images. It is not the host's code.
Namespace J2Resources
    Public Enum enumImages
        Delete_20x20
    End Enum
End Namespace
