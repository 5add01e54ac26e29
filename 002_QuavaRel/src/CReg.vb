Namespace BusinessQuavaRel
    ''' <summary>
    ''' The registration object Module2 and RegisterFrm create; they call nothing on it.
    ''' </summary>
    Public Class CReg
    End Class
End Namespace
