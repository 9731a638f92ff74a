Namespace SiteProcesses
Partial Public Module SiteProcesses

    ''' <summary>
    ''' Given a valid dictionary object, calculate the difference in value for every pair of scalars spaced by one interval.
    ''' </summary>
    ''' <param name="dicProfile">The dictionary whose associated values vary along the x-axis of a cartesian plane.</param>
    ''' <returns>
    ''' Output dictionary with new y-axis values.  The returned y-axis value represents the change in the y-axis variable 
    ''' between x-interval and x + interval.
    ''' </returns>
    ''' <remarks></remarks>
    Public Function ChangeProfile(ByVal dicProfile As Dictionary(Of Double, Double)) As Dictionary(Of Double, Double)

        ' The parameter is already typed, so this test fails only for Nothing.
        If Not TypeOf dicProfile Is Dictionary(Of Double, Double) Then
            Throw New Exception("Dictionary is invalid or null.")
        End If

        If dicProfile.Count < 0 Then
            Throw New Exception("dicProfile.Count is less than zero.")
        End If

        ' Create a new dictionary to store the results of this process.
        Dim tmpDict As New Dictionary(Of Double, Double)

        Dim nValFrom, nValTo, nInterval As Double

        ' Process all values in the incoming dictionary only if it contains 2 or more items.
        If dicProfile.Count >= 2 Then


            ' Initialize variables that store the interval (change in x) and starting y-value.
            Dim sampleKeyValuePair As KeyValuePair(Of Double, Double)
            Dim xwestFirstVal As Double
            Dim xwestSecondVal As Double
            ' Positions 0, 1 and last are read as the first, second and last stations, so keys
            ' must have been added in ascending order.
            sampleKeyValuePair = dicProfile.ElementAt(0)
            xwestFirstVal = sampleKeyValuePair.Key
            sampleKeyValuePair = dicProfile.ElementAt(1)
            xwestSecondVal = sampleKeyValuePair.Key
            nInterval = (xwestSecondVal - xwestFirstVal)

            ' Initialize variables that store an end of the dictionary (exclusive) which determines when to stop looping
            ' where the end is a specified distance less than the total distance of the survey.
            Dim nTotalCount As Integer
            Dim xmaxValue As Double
            nTotalCount = dicProfile.Count - 1
            sampleKeyValuePair = dicProfile.ElementAt(nTotalCount)
            xmaxValue = sampleKeyValuePair.Key

            ' Loop the entire dictionary, recording in a new dictionary the difference in y-value between key n and
            ' key n + interval.
            Dim nBackwards, nForward, nKey As Double
            Dim nBackIndex, nForwardIndex As Integer
            nBackIndex = 0
            nForwardIndex = 2

            ' Each key strictly between the first and last gets the value at the previous position
            ' minus the value at the next. For example, keys 0, 1, 2, 3 with values 5, 4.5, 4.2, 4
            ' give {1: 0.8, 2: 0.5}. Fewer than two entries return an empty dictionary.
            For Each nKey In dicProfile.Keys
                If (nKey > xwestFirstVal) AndAlso (nKey < xmaxValue) Then

                    ' Get the most recent key corresponding with tempBackIndex.
                    sampleKeyValuePair = dicProfile.ElementAt(nBackIndex)
                    nValFrom = sampleKeyValuePair.Key

                    ' Get the most recent key corresponding with tempForwardIndex.
                    sampleKeyValuePair = dicProfile.ElementAt(nForwardIndex)
                    nValTo = sampleKeyValuePair.Key

                    ' Record in the from and to variables the value associated with the most recent key from and to values.
                    nBackwards = dicProfile.Item(nValFrom)
                    nForward = dicProfile.Item(nValTo)

                    ' Add the change in y to the results.
                    tmpDict.Add(nKey, nBackwards - nForward)

                    ' Increment both backward and forward indexes by one.
                    nBackIndex += 1
                    nForwardIndex += 1
                End If
            Next

        End If

        ' Return the dictionary.
        Return tmpDict

    End Function

    ''' <summary>Calculates the integrated width of a polygon as its area divided by its length.</summary>
    ''' <param name="sPolygonPath">Path to polygon feature class.</param>
    ''' <param name="dPolyLength">Length of the polygon.</param>
    ''' <returns>Integrated width, or 0 if the area or length is not positive.</returns>
    ''' <remarks></remarks>
    Public Function IntegratedWidth(ByVal sPolygonPath As String, ByVal dPolyLength As Double) As Double

        If String.IsNullOrEmpty(sPolygonPath) Then
            Throw New Exception("sPolygonPath is null or empty string.")
        End If

        If dPolyLength < 0 Then
            Throw New Exception("dPolyLength is less than zero.")
        End If

        Dim dPolyArea As Double, dInteg_width As Double
        ' PolygonArea measures only the first polygon. For example, 600 over a length of 150 gives
        ' 4. A zero length or an empty class returns 0.
        dPolyArea = PolygonArea(sPolygonPath)



        dInteg_width = 0

        If dPolyLength > 0 AndAlso dPolyArea > 0 Then
            dInteg_width = dPolyArea / dPolyLength
        End If

        Return dInteg_width

    End Function

End Module
End Namespace
