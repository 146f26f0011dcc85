' Adds nothing to DiskProbe, so all disk probing comes from that base.
Namespace DataAccess
Public Class DiskDevice
  Inherits DiskProbe


  ''' <summary>
  ''' The empty body still implicitly runs DiskProbe's constructor and its fixed DiskNative
  ''' arguments.
  ''' </summary>
  Sub New()

  End Sub
End Class

End Namespace
