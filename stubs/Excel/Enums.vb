' Stand-in for Excel, not Excel: the named settings that the program's Excel helpers pass.
' Only the members the callers name are here, and their numbers are the stand-in's own; a caller
' must use the names, never the numbers.

''' <summary>How the text in a cell lines up across it.</summary>
Public Enum XlHAlign
    xlHAlignCenter = 1
End Enum

''' <summary>How the text in a cell lines up from top to bottom.</summary>
Public Enum XlVAlign
    xlVAlignBottom = 1
End Enum

''' <summary>Which way the text in a cell runs.</summary>
Public Enum XlOrientation
    xlHorizontal = 1
End Enum

''' <summary>How the inside of a cell is filled.</summary>
Public Enum XlPattern
    xlPatternSolid = 1
End Enum

''' <summary>A colour setting that is not a palette number.</summary>
Public Enum XlColorIndex
    xlColorIndexAutomatic = -1
End Enum

''' <summary>Which edge of a range a border is drawn on.</summary>
Public Enum XlBordersIndex
    xlEdgeLeft = 1
    xlEdgeTop = 2
    xlEdgeRight = 3
    xlEdgeBottom = 4
End Enum

''' <summary>How thick a border line is.</summary>
Public Enum XlBorderWeight
    xlThin = 1
End Enum

''' <summary>
''' Whether a copied or cut range is marked. The callers only set 0, which means nothing is marked;
''' the two named modes are here because an Enum needs a member.
''' </summary>
Public Enum XlCutCopyMode
    xlCopy = 1
    xlCut = 2
End Enum
