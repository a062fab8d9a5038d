''' <summary>
''' The lists of the main window that can hold the keyboard selection, numbered as iListClick
''' numbers them (2 = the search list).
''' </summary>
Public Enum ListControls
    SearchList = 2
End Enum
