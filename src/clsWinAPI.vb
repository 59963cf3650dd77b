''' <summary>
''' Declares user32 window functions and the flag, style and index constants they take, with every
''' window handle passed as a 32-bit Integer.
''' </summary>
Public Class clsWinAPI
    
    Public Const SWP_NOACTIVATE = &H10
    Public Const SWP_NOZORDER = &H4
    Public Const SWP_SHOWWINDOW = &H40
    ''' <summary>
    ''' Negative indexes make GetWindowLong and SetWindowLong read or write the window's style or
    ''' owner instead of its extra window memory.
    ''' </summary>
    Public Const GWL_STYLE = (-16)
    Public Const WS_CHILD = &H40000000
    Public Const GWL_HWNDPARENT = (-8)
    Public Const HWND_TOP = 0

    ''' <summary>
    ''' After GetClientRect, left and top are 0, so right and bottom hold the client area's width
    ''' and height.
    ''' </summary>
    Public Structure RECT
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer
    End Structure

    Declare Ansi Function GetClientRect Lib "user32" _
        (ByVal hwnd As Integer, _
         ByRef lpRect As RECT) As Integer

    Declare Ansi Function GetWindowLong Lib "user32" _
          Alias "GetWindowLongA" _
        (ByVal hwnd As Integer, _
         ByVal nIndex As Integer) As Integer

    Declare Ansi Function SetWindowLong Lib "user32" _
       Alias "SetWindowLongA" _
       (ByVal hwnd As Integer, _
        ByVal nIndex As Integer, _
        ByVal dwNewInteger As Integer) As Integer

    ''' <summary>
    ''' Flags combine with Or: SWP_NOZORDER Or SWP_NOACTIVATE gives &amp;H14, which makes the call
    ''' ignore hWndInsertAfter and leaves activation unchanged.
    ''' </summary>
    Declare Ansi Function SetWindowPos Lib "user32" _
        (ByVal hwnd As Integer, _
         ByVal hWndInsertAfter As Integer, _
         ByVal x As Integer, _
         ByVal y As Integer, _
         ByVal cx As Integer, _
         ByVal cy As Integer, _
         ByVal wFlags As Integer) As Integer

    Declare Ansi Function SetParent Lib "user32" _
      (ByVal hWndChild As Integer, _
       ByVal hWndNewParent As Integer) As Integer


End Class
