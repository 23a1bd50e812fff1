' Declares drawing into a rectangle on a Graphics surface, with both passed ByRef.
Imports System.Drawing

Public Interface IDataGridColumnHeaderGraphics

    Sub DrawGraphics(ByRef g As Graphics, ByRef rect As rectangle)

End Interface
