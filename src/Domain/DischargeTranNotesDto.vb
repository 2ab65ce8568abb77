Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>The nurse's discharge / transfer note of one in-patient, with one detail per checklist item.</summary>
    Public Class DischargeTranNotesDto
        Public Property IP_NO As String
        Public Property DO_CODE As String
        Public Property US_CODE As String
        Public Property VITALENT As String
        Public Property ACTUALCHECKOUT As Date
        Public Property dischargeTranDetList As List(Of DischargeTranNoteDet)
    End Class

    ''' <summary>The answer to one discharge checklist item.</summary>
    Public Class DischargeTranNoteDet
        Public Property PCN_SLNO As Integer
        Public Property Values As String
        Public Property Verify As String
        Public Property US_CODE As String
    End Class

End Namespace
