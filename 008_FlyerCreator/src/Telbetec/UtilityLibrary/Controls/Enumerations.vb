Namespace Telbetec.UtilityLibrary.Controls

''' <summary>
''' These are the fixed Win32 message numbers, so the values must stay exactly as they are to match
''' Windows.
''' </summary>
Friend Enum Msg As Integer
    WM_MOUSEMOVE = &H200
    WM_MOUSELEAVE = &H2A3
    WM_NCMOUSELEAVE = &H2A2
End Enum

''' <summary>
''' Specifies the alignment of the ruler
''' </summary>
Public Enum enumRulerAlignment
    ''' <summary>
    ''' Values are 0, 1 and 2 in declaration order, so reordering changes stored settings.
    ''' </summary>
    raTopOrLeft
    raMiddle
    raBottomOrRight
End Enum

''' <summary>
''' Specifies the orientation of the ruler
''' </summary>
Public Enum enumOrientation
    orHorizontal
    orVertical
End Enum

Public Enum enumScaleMode
    smPoints
    smPixels
    smCentimetres
    smInches
    smMillimetres
End Enum
End Namespace
