''' <summary>
''' Holds four assembly-wide shared dictionaries that map strings to integers; each starts as
''' Nothing until some code assigns it.
''' </summary>
Friend Class Globals
    Friend Shared StringMap1 As System.Collections.Generic.Dictionary(Of String, Integer)
    Friend Shared StringMap2 As System.Collections.Generic.Dictionary(Of String, Integer)
    Friend Shared StringMap3 As System.Collections.Generic.Dictionary(Of String, Integer)
    Friend Shared StringMap4 As System.Collections.Generic.Dictionary(Of String, Integer)
End Class
