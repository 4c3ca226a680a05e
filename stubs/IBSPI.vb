' Stand-in for the host's library IBSPI: the interfaces of a web data plug-in. It is not the
' host's code.
Namespace IBSPI

    Public Interface IIBSPI
    End Interface

    Public Interface iWebData
        Property WebData As String
        Event WebDataChanged(sender As Object, e As EventArgs)
    End Interface
End Namespace
