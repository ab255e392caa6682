''' <summary>
''' Holds one public serial string and has no other members.
''' </summary>
Public Class listDevices
    Public serial As String
   

End Class
