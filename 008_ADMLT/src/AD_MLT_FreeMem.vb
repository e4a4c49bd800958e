Option Strict Off
Option Explicit On

''' <summary>
''' Every routine replaces the caller's array with a new one-element array. The old contents are
''' dropped because ReDim is used without Preserve. The old array is only reclaimed by the garbage
''' collector once no other variable still refers to it.
''' </summary>
Module AD_MLT_FreeMem
	
	'''%FREEMEMDOUBLE1DIM
    ''' <summary>
    ''' Redimensions a double[] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="doubleArray">double[] Array</param>
	Public Sub freeMemDouble1Dim(ByRef doubleArray As Double())
        ' ByRef is required: with ByVal only the local copy would be replaced, and the caller
        ' would keep the large array. A bound of 0 gives one element, not an empty array, so later
        ' reads of index 0 still work; that element is 0.
        ReDim doubleArray(0)
    End Sub
	
	'''%FREEMEMDOUBLE2DIM
    ''' <summary>
    ''' Redimensions a double[,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="doubleArray">double[,] Array</param>
	Public Sub freeMemDouble2Dim(ByRef doubleArray As Double(,))
        ' Each dimension gets upper bound 0, so the result holds exactly 1 element whatever the
        ' rank; ReDim cannot change the rank itself.
        ReDim doubleArray(0, 0)
    End Sub
	
	'''%FREEMEMDOUBLE3DIM
    ''' <summary>
    ''' Redimensions a double[,,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="doubleArray">double[,,] Array</param>
	Public Sub freeMemDouble3Dim(ByRef doubleArray As Double(,,))
        ReDim doubleArray(0, 0, 0)
    End Sub
	
	'''%FREEMEMDOUBLE4DIM
    ''' <summary>
    ''' Redimensions a double[,,,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="doubleArray">double[,,,] Array</param>
	Public Sub freeMemDouble4Dim(ByRef doubleArray As Double(,,,))
        ReDim doubleArray(0, 0, 0, 0)
    End Sub
	
	'''%FREEMEMDOUBLE5DIM
    ''' <summary>
    ''' Redimensions a double[,,,,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="doubleArray">double[,,,,] Array</param>
	Public Sub freeMemDouble5Dim(ByRef doubleArray As Double(,,,,))
        ReDim doubleArray(0, 0, 0, 0, 0)
    End Sub
	
	'''%FREEMEMINT1DIM
    ''' <summary>
    ''' Redimensions a int[] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="intArray">int[] Array</param>
	Public Sub freeMemInt1Dim(ByRef intArray As Integer())
        ' If the caller's variable is Nothing, this still creates a one-element array rather than
        ' failing.
        ReDim intArray(0)
    End Sub
	
	'''%FREEMEMINT2DIM
    ''' <summary>
    ''' Redimensions a int[,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="intArray">int[,] Array</param>
	Public Sub freeMemInt2Dim(ByRef intArray As Integer(,))
		ReDim intArray(0, 0)
	End Sub
	
	'''%FREEMEMINT3DIM
    ''' <summary>
    ''' Redimensions a int[,,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="intArray">int[,,] Array</param>
	Public Sub freeMemInt3Dim(ByRef intArray As Integer(,,))
		ReDim intArray(0, 0, 0)
	End Sub
	
	'''%FREEMEMINT4DIM
    ''' <summary>
    ''' Redimensions a int[,,,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="intArray">int[,,,] Array</param>
	Public Sub freeMemInt4Dim(ByRef intArray As Integer(,,,))
		ReDim intArray(0, 0, 0, 0)
	End Sub
	
	'''%FREEMEMINT5DIM
    ''' <summary>
    ''' Redimensions a int[,,,,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="intArray">int[,,,,] Array</param>
	Public Sub freeMemInt5Dim(ByRef intArray As Integer(,,,,))
		ReDim intArray(0, 0, 0, 0, 0)
	End Sub
	
	'''%FREEMEMCHAR1DIM
    ''' <summary>
    ''' Redimensions a char[] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="charArray">char[] Array</param>
	Public Sub freeMemChar1Dim(ByRef charArray As Char())
		' The remaining element holds Chr(0), the default Char.
		ReDim charArray(0)
	End Sub
	
	'''%FREEMEMCHAR2DIM
    ''' <summary>
    ''' Redimensions a char[,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="charArray">char[,] Array</param>
	Public Sub freeMemChar2Dim(ByRef charArray As Char(,))
		ReDim charArray(0, 0)
	End Sub
	
	'''%FREEMEMCHAR3DIM
    ''' <summary>
    ''' Redimensions a char[,,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="charArray">char[,,] Array</param>
	Public Sub freeMemChar3Dim(ByRef charArray As Char(,,))
		ReDim charArray(0, 0, 0)
	End Sub
	
	'''%FREEMEMCHAR4DIM
    ''' <summary>
    ''' Redimensions a char[,,,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="charArray">char[,,,] Array</param>
	Public Sub freeMemChar4Dim(ByRef charArray As Char(,,,))
		ReDim charArray(0, 0, 0, 0)
	End Sub
	
	'''%FREEMEMCHAR5DIM
    ''' <summary>
    ''' Redimensions a char[,,,,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="charArray">char[,,,,] Array</param>
	Public Sub freeMemChar5Dim(ByRef charArray As Char(,,,,))
		ReDim charArray(0, 0, 0, 0, 0)
	End Sub
	
	'''%FREEMEMBOOL1DIM
    ''' <summary>
    ''' Redimensions a bool[] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="boolArray">bool[] Array</param>
	Public Sub freeMemBool1Dim(ByRef boolArray As Boolean())
		' The remaining element is False.
		ReDim boolArray(0)
	End Sub
	
	'''%DELVARSTRDTAB
    ''' <summary>
    ''' Redimensions a bool[,] Array to having only one element, thus freeing memory
    ''' </summary>
    ''' <param name="gVarSTRDTAb">bool[,] Array</param>
	Public Sub delVarSTRDTAb(ByRef gVarSTRDTAb As Boolean(,))
		' Same as freeMemBool1Dim for a two-dimensional array; the single element (0, 0) is False.
		ReDim gVarSTRDTAb(0, 0)
	End Sub
	
End Module
