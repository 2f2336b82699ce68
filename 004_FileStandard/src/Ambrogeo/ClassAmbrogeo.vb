Namespace Ambrogeo
    ''' <summary>
    ''' A recording in the Ambrogeo format: its traces, kept like ClassSeg2's. No reader of the
    ''' format is part of this library; a project that holds one stores and clones it.
    ''' </summary>
    <Serializable()> Public Class ClassAmbrogeo
        Public Tracce As New List(Of ClassTracciaAmbrogeo)
    End Class

    ''' <summary>
    ''' One Ambrogeo trace, with the fields of ClassTracciaSeg2 that a program reads: the sample
    ''' interval in seconds and the descaling factor as text, and the samples.
    ''' </summary>
    <Serializable()> Public Class ClassTracciaAmbrogeo
        Public Samples As Double()
        Public SAMPLE_INTERVAL As String
        Public DESCALING_FACTOR As String
    End Class
End Namespace
