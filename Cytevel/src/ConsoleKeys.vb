''' <summary>
''' The control characters a KeyPress delivers for the console shortcuts: Ctrl+B is character 2,
''' Ctrl+D is 4 and so on, while Backspace, Tab and Enter give their own codes.
''' </summary>
Public Enum ConsoleKeys
    CtrlB = 2
    CtrlD = 4
    CtrlF = 6
    CtrlG = 7
    Backspace = 8
    Tab = 9
    CtrlK = 11
    Enter = 13
    CtrlN = 14
    CtrlO = 15
    CtrlP = 16
    CtrlQ = 17
    CtrlS = 19
    CtrlT = 20
    CtrlU = 21
    CtrlV = 22
    CtrlW = 23
End Enum
