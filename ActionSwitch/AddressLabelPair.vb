''' <summary>
''' One line of an address resource: the address in hex and its label, split at "|".
''' </summary>
Public Class AddressLabelPair
    Public Address As UInteger
    Public Label As String

    Public Sub New(ByVal line As String)
        Dim parts() As String = line.Split("|")
        Me.Address = Convert.ToUInt32(parts(0), 16)
        Me.Label = parts(1)
    End Sub
End Class
