Imports System.Management
Imports System.Text.RegularExpressions

Public Class SystemInformation

    ''' <summary>
    ''' Runs a WMI query built from ApiName, which SelectQuery accepts as a class name or a full
    ''' query. Renders each non-empty property of every returned object as an HTML line "Name :
    ''' value&lt;br&gt;", and puts an extra &lt;br&gt; after each object.
    ''' </summary>
    Public Shared Function getSysInformation(ByVal ApiName As String) As String
        Dim strInfo As String = ""
        Dim objQuery As New SelectQuery(ApiName)
        Dim objSearcher As New ManagementObjectSearcher(objQuery)
        Dim objMgmt As ManagementObject
        Dim colProps As PropertyDataCollection
        Dim objProp As PropertyData
        Dim strValue, strName As String

        Using objSearcher
        Using colResults As ManagementObjectCollection = objSearcher.Get()
        For Each objMgmt In colResults
            If Not objMgmt Is Nothing AndAlso objMgmt.Properties.Count > 0 Then
                colProps = objMgmt.Properties
                For Each objProp In colProps
                    If Not objProp.Value Is Nothing Then
                        strName = objProp.Name
                        ' WMI DateTime values are DMTF strings whose first 14 characters are
                        ' year(4), month, day, hour, minute and second (2 each). They are reshaped
                        ' to "yyyy-mm-dd hh:mm:ss", and the fraction and offset are dropped.
                        If objProp.Type.ToString = "DateTime" Then
                            strValue = objProp.Value.ToString.Substring(0, 4) & "-" _
                                    & objProp.Value.ToString.Substring(4, 2) & "-" _
                                    & objProp.Value.ToString.Substring(6, 2) & " " _
                                    & objProp.Value.ToString.Substring(8, 2) & ":" _
                                    & objProp.Value.ToString.Substring(10, 2) & ":" _
                                    & objProp.Value.ToString.Substring(12, 2)
                        Else
                            ' Single quotes are doubled, as they are when embedded in an SQL
                            ' string literal.
                            strValue = objProp.Value.ToString.Replace("'", "''")
                        End If
                        ' Skips class-name bookkeeping properties and any value that is blank or
                        ' exactly "0", so a zero counter is left out while "0.0" is kept.
                        If strName <> "SystemCreationClassName" AndAlso strName <> "CreationClassName" _
                                AndAlso strValue.Trim <> "" AndAlso strValue <> "0" Then
                            strInfo = strInfo & makeWords(strName.Replace("'", "''")) & " : " & strValue & "<br>"
                        End If
                    End If
                Next
                strInfo &= "<br>"
            End If
            ' Each object is disposed once its properties are read, while the Using blocks release
            ' the searcher and the collection.
            If Not objMgmt Is Nothing Then objMgmt.Dispose()
        Next
        End Using
        End Using
        Return strInfo
    End Function

    ''' <summary>
    ''' Inserts a space before every uppercase letter. intOffset shifts later match indexes by the
    ''' spaces already added. For example, "FreeSpace" has matches at 0 and 4: the first insert at 0
    ''' gives " FreeSpace", and the next insert at 4+1 gives " Free Space", with a leading space.
    ''' </summary>
    Private Shared Function makeWords(ByVal str As String) As String
        Dim intOffset As Integer = 0
        Dim regCaps As New Regex("[A-Z]")
        Dim colMatches As MatchCollection = regCaps.Matches(str)
        Dim objMatch As Match
        For Each objMatch In colMatches
            str = str.Insert(objMatch.Index + intOffset, " ")
            intOffset += 1
        Next
        Return str
    End Function

End Class
