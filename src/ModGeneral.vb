''' <summary>
''' The program's one settings object and one helper object. fMain_Load creates both before any
''' other part uses them.
''' </summary>
Public Module ModGeneral
    Public Prg As ProgramClass
    Public General As GeneralClass
End Module
