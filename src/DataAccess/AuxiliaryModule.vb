Namespace DataAccess
''' <summary>
''' Declares no members of its own, so all behaviour comes from ProductInfo.
''' </summary>
Public Class AuxiliaryModule
    Inherits ProductInfo
End Class
End Namespace
