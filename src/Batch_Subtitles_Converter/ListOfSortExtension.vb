Imports System.Runtime.CompilerServices

Namespace Batch_Subtitles_Converter
''' <summary>
''' Adds Sort overloads to List(Of T) that order items by a key picked out by a selector, comparing
''' the keys with their own CompareTo or with a supplied IComparer; both build a Comparison and hand
''' it to List.Sort.
''' </summary>
Module ListOfSortExtension

    <Extension()>
    Sub Sort(Of T, U As IComparable(Of U))(ByVal list As List(Of T), expression As Func(Of T, U))
        ' The selector runs twice per comparison, and the underlying sort is not stable, so items
        ' with equal keys can change order.
        Dim comparison As Comparison(Of T) = Function(x, y) (expression(x).CompareTo(expression(y)))
        list.Sort(comparison)
    End Sub

    <Extension()>
    Sub Sort(Of T, U As IComparable(Of U))(ByVal list As List(Of T), expression As Func(Of T, U), comparer As IComparer(Of U))
        Dim comparison As Comparison(Of T) = Function(x, y) (comparer.Compare(expression(x), expression(y)))
        list.Sort(comparison)
    End Sub

End Module
End Namespace
