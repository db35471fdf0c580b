' Stand-in for the Windows Media Player type library (WMPLib), which needs COM.
Namespace WMPLib
    Public Interface IWMPMedia2
        ReadOnly Property [Error] As IWMPErrorItem
        ReadOnly Property sourceURL As String
    End Interface

    Public Interface IWMPErrorItem
        ReadOnly Property errorCode As Integer
    End Interface
End Namespace
