Imports System.Data.SQLite

''' <summary>
''' Small helpers over System.Data.SQLite for the engine's COOKIES command.
''' </summary>
Module SQLiteHelper

End Module
