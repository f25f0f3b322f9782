''' <summary>
''' Declares nested data-only types with no methods, for direction, square, location and picture
''' values.
''' </summary>
Public Class XeenMap
    ''' <summary>
    ''' Members take the default values 0 to 3 in declaration order.
    ''' </summary>
    Public Enum Direction
        North
        East
        South
        West
    End Enum

    Public Structure MapSq
        Dim _wall As Boolean
        Dim _tileIndx As Byte
    End Structure

    Public Structure MapLoc
        Dim _MapIndx As Char
        Dim _xloc As Integer
        Dim _yloc As Integer
    End Structure

    Public Structure Pic
        Dim _pic As Image
    End Structure

End Class
