Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' One item's reorder settings at a store counter: minimum and maximum stock, the three
    ''' reorder levels and the rack.
    ''' </summary>
    Public Class ReOrderUpdationStoreDTO
        Public Property ItemCode As String
        Public Property MinQty As Integer
        Public Property MaxQty As Integer
        Public Property MinReQty As Integer
        Public Property MedReQty As Integer
        Public Property MaxReQty As Integer
        Public Property RackCode As String
    End Class

End Namespace
