''' <summary>
''' The section variants a SecProperty holds; any other value asks for the bar-only section SecN.
''' </summary>
Public Enum SectionType
    换算截面
    毛截面
    净截面
    纯钢筋截面
End Enum
