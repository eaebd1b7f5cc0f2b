Namespace Zenvitor

    ''' <summary>
    ''' What the merge after a convert run joins: the converted files in list order, each with its
    ''' duration in seconds at the same index, and the profile and preset they were converted with.
    ''' </summary>
    Public Class VideoMergeInfo
        Public Property Profile As Converter.Profile.ProfileInfo = Nothing
        Public Property Preset As Converter.Profile.Preset = Nothing
        Public Property FullName As New List(Of String)
        Public Property Duration As New List(Of Double)
    End Class

End Namespace
