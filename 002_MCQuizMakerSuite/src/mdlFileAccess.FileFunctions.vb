' Helpers that write text to disk and turn a path into a bare file name with the characters
' Windows forbids in names removed.
Imports System.io
Imports FTP_Test
Imports MC_Quiz_Maker_Suite.DLL_Flag_Control
Imports MC_Quiz_Maker_Suite.Quick_Creator_Module
Imports MC_Quiz_Maker_Suite.BackColor_Control_Variables
Imports MC_Quiz_Maker_Suite.LCD_module
Imports MC_Quiz_Maker_Suite.INI_Modifier.Word_Devotion_Intranet_Variables
Imports MC_Quiz_Maker_Suite.File_Functions.mdl_ShellFunctions
Imports Microsoft.VisualBasic.CallType

Partial Module mdlFileAccess

#Region " FILE FUNCTIONS/SUBROUTINES "

    Private Function FileNameCheck(ByVal fileName As String) As String
        ' GetFileName drops the directory first, then each Replace removes one forbidden
        ' character; for example, C:\quiz\a?b.txt becomes a?b.txt, then ab.txt.
        FileNameCheck = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace( _
                        New Scripting.FileSystemObjectClass().GetFileName(fileName), "\", ""), _
                        "/", ""), _
                        ":", ""), _
                        "*", ""), _
                        "?", ""), _
                        "<", ""), _
                        """", ""), _
                        ">", ""), _
                        "|", "")
    End Function

    Function SaveSimpleText(ByVal Text As String, _
                   ByVal FilePath As String) As String

        ' Opening without an append flag replaces any existing file, and WriteLine adds a line
        ' break after Text.
        Dim sw As New StreamWriter(FilePath)
        sw.WriteLine(Text)
        sw.Close()

        ' Always returns Nothing, so callers get no result back.
        Return Nothing
    End Function





#End Region


End Module
