' Lists three numbered conflict-handling choices, SkipOne, CreateNew and CoverOne, valued 0 to 2.
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports PriviZo.Windows.Controls
Imports PriviZo.WindowsAPI
Imports selmevio.Tools

Public Enum ConflictHandleType
    SkipOne = 0
    CreateNew = 1
    CoverOne = 2

End Enum
