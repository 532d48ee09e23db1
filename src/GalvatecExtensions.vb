Public Module GalvatecExtensions
    ''' <summary>
    ''' Dodaje do tablicy elementy innej tablicy.
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="arr"></param>
    ''' <param name="itmToAddArr"></param>
    ''' <remarks></remarks>
    <System.Runtime.CompilerServices.Extension()> _
    Public Sub addToArr(Of T)(ByRef arr() As T, ByVal itmToAddArr() As T)
        ' Arr may be Nothing; it is then created. Each item reallocates the array once: adding 3
        ' items to 2 ends at length 5.
        For Each itmToAdd As T In itmToAddArr
            If arr IsNot Nothing Then
                Array.Resize(arr, arr.Length + 1)
                arr(arr.Length - 1) = itmToAdd
            Else
                ReDim arr(0)
                arr(0) = itmToAdd
            End If
        Next
    End Sub
End Module
