Option Strict On
Namespace DataAccess
Public Class PartitionFormat
    Inherits NamedEntity
    Public Property PartitionFormatId As Byte
    Public Property dba_enu_pfo_ID_Hex As String
    Public Property dba_enu_pfo_Name As String
    ''' <summary>
    ''' The hex text is not derived from PartitionFormatId here, so callers must pass matching
    ''' values.
    ''' </summary>
    Sub New(ByVal dba_enu_pfo_ID_ As Byte, ByVal dba_enu_pfo_ID_Hex_ As String, ByVal dba_enu_pfo_Name_ As String)
        Me.PartitionFormatId = dba_enu_pfo_ID_
        Me.dba_enu_pfo_ID_Hex = dba_enu_pfo_ID_Hex_
        Me.dba_enu_pfo_Name = dba_enu_pfo_Name_
    End Sub
End Class
End Namespace
