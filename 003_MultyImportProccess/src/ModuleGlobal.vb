''' <summary>
''' Exposes a single public integer, NumInterface, readable and writable project-wide.
''' </summary>
Module ModuleGlobal

    Public NumInterface As Int32


End Module
