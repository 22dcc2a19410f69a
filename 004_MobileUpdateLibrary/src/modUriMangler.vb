''' <summary>
''' Resolves a relative URI against a base URI while keeping the base's query string and fragment,
''' which plain Uri resolution drops or replaces. The three overloads taking strings convert their
''' arguments and forward to the Uri pair overload; a string relative path must really be relative,
''' or the Uri constructor throws. Queries from both sides are merged through ParseParameteres and
''' CombineParameters, and the result is rebuilt from scheme, user info, authority and path.
''' </summary>
Friend Module modUriMangler
    Friend Function CombineUri(strBaseUri As String, strRelativePath As String) As Uri
        Return CombineUri(New Uri(strBaseUri), New Uri(strRelativePath, UriKind.Relative))
    End Function
    Friend Function CombineUri(strBaseUri As String, uRelativeUri As Uri) As Uri
        Return CombineUri(New Uri(strBaseUri), uRelativeUri)
    End Function
    Friend Function CombineUri(uBaseUri As Uri, strRelativePath As String) As Uri
        Return CombineUri(uBaseUri, New Uri(strRelativePath, UriKind.Relative))
    End Function
    Friend Function CombineUri(uBaseUri As Uri, uRelativeUri As Uri) As Uri
        Dim uCombinedUri As Uri
        Dim strAbsoluteUri As String
        Dim strFragment As String
        Dim strParams As String

        uCombinedUri = New Uri(uBaseUri, uRelativeUri)
        strFragment = uBaseUri.Fragment
        strParams = String.Empty
        If uCombinedUri.Fragment IsNot Nothing AndAlso uCombinedUri.Fragment.Length > 0 Then
            strFragment = uCombinedUri.Fragment
        End If
        If uBaseUri.Query IsNot Nothing AndAlso uBaseUri.Query.Length > 0 Then
            strParams = uBaseUri.Query
            If uCombinedUri.Query IsNot Nothing AndAlso uCombinedUri.Query.Length > 0 Then
                ' Uri.Query includes the leading "?", so Substring(1) strips it before merging and
                ' it is added back once here.
                strParams = "?" & CombineParameters(uBaseUri.Query.Substring(1), uCombinedUri.Query.Substring(1))
            End If
        Else
            If uCombinedUri.Query IsNot Nothing AndAlso uCombinedUri.Query.Length > 0 Then
                strParams = uCombinedUri.Query
            End If
        End If

        strAbsoluteUri = uCombinedUri.Scheme & Uri.SchemeDelimiter
        If uCombinedUri.UserInfo IsNot Nothing AndAlso uCombinedUri.UserInfo.Length > 0 Then
            strAbsoluteUri &= uCombinedUri.UserInfo & "@"
        End If
        strAbsoluteUri &= uCombinedUri.Authority & uCombinedUri.AbsolutePath

        ' The pieces are joined as raw text, so the merged query and fragment are parsed again by
        ' the Uri constructor.
        Return New Uri(strAbsoluteUri & strParams & strFragment)
    End Function

    ''' <summary>
    ''' Splits on "&amp;" and splits each piece only at its first "=", so "a=b=c" gives key a and
    ''' value "b=c". A piece without "=" gets an empty key and the whole piece as value, so "flag"
    ''' stays keyless. An empty piece from "&amp;&amp;" becomes an empty keyless value.
    ''' </summary>
    Private Function ParseParameteres(strParams As String) As Generic.List(Of KeyValuePair(Of String, String))
        Dim astrParams As String()
        Dim lstParams As New Generic.List(Of KeyValuePair(Of String, String))
        Dim strParam As String
        Dim strParts As String()
        astrParams = strParams.Split("&"c)
        For Each strParam In astrParams
            If InStr(strParam, "=") > 0 Then
                strParts = Split(strParam, "=", 2)
                lstParams.Add(New KeyValuePair(Of String, String)(strParts(0), strParts(1)))
            Else
                lstParams.Add(New KeyValuePair(Of String, String)("", strParam))
            End If
        Next strParam
        Return lstParams
    End Function

    ''' <summary>
    ''' A keyed parameter removes any earlier one with the same key and goes to the end. So
    ''' "a=1&amp;b=2" with "a=3" gives "b=2&amp;a=3", and the second string always wins. Keyless
    ''' values are only deduplicated and keep their first position. Values are copied as they are,
    ''' with no re-encoding.
    ''' </summary>
    Private Function CombineParameters(strParams1 As String, strParams2 As String) As String
        Dim lstParams1 As Generic.List(Of KeyValuePair(Of String, String))
        Dim lstParams2 As Generic.List(Of KeyValuePair(Of String, String))
        Dim lstCombinedParameters As Generic.List(Of KeyValuePair(Of String, String))
        Dim lstCombinedOutput As Generic.List(Of String)
        Dim kvpParam As KeyValuePair(Of String, String)
        Dim kvpPreviousParam As KeyValuePair(Of String, String)

        lstParams1 = ParseParameteres(strParams1)
        lstParams2 = ParseParameteres(strParams2)
        lstCombinedParameters = New Generic.List(Of KeyValuePair(Of String, String))
        lstCombinedOutput = New Generic.List(Of String)

        For Each kvpParam In lstParams1
            If kvpParam.Key.Length > 0 Then
                For Each kvpPreviousParam In lstCombinedParameters.ToArray
                    If kvpPreviousParam.Key = kvpParam.Key Then
                        lstCombinedParameters.Remove(kvpPreviousParam)
                    End If
                Next kvpPreviousParam
                lstCombinedParameters.Add(kvpParam)
            Else
                If Not lstCombinedParameters.Contains(kvpParam) Then
                    lstCombinedParameters.Add(kvpParam)
                End If
            End If
        Next kvpParam

        For Each kvpParam In lstParams2
            If kvpParam.Key.Length > 0 Then
                For Each kvpPreviousParam In lstCombinedParameters.ToArray
                    If kvpPreviousParam.Key = kvpParam.Key Then
                        lstCombinedParameters.Remove(kvpPreviousParam)
                    End If
                Next kvpPreviousParam
                lstCombinedParameters.Add(kvpParam)
            Else
                If Not lstCombinedParameters.Contains(kvpParam) Then
                    lstCombinedParameters.Add(kvpParam)
                End If
            End If
        Next kvpParam

        For Each kvpParam In lstCombinedParameters
            If kvpParam.Key.Length > 0 Then
                lstCombinedOutput.Add(kvpParam.Key & "=" & kvpParam.Value)
            Else
                lstCombinedOutput.Add(kvpParam.Value)
            End If
        Next kvpParam

        Return String.Join("&", lstCombinedOutput.ToArray)
    End Function
End Module
