Namespace Batch_Subtitles_Converter
Public Module Extensions
    ''' <summary>
    ''' Wraps one value in a new one-element array.
    ''' </summary>
    Public Function ToSingleElementArray(Of T)(ByVal item As T) As T()
        Dim arr(0) As T
        arr(0) = item
        Return arr
    End Function

    ''' <summary>
    ''' Adds one item to the end of array.
    ''' </summary>
    ''' <typeparam name="T">Type of array</typeparam>
    ''' <param name="arr">Array</param>
    ''' <param name="item">Item to append to array</param>
    Public Sub Add(Of T)(ByRef arr As T(), ByVal item As T)
        If arr IsNot Nothing Then
            System.Array.Resize(Of T)(arr, arr.Length + 1)
            arr(arr.Length - 1) = item
        Else
            ReDim arr(0)
            arr(0) = item
        End If
    End Sub

End Module
End Namespace
