''' <summary>
''' Holds a path to a file that existed at construction, an output flag, and a FileInfo for it. A
''' null or missing path leaves the path empty and getFileInfo returning Nothing.
''' </summary>
Public Class clsFile
    Structure structContainer
        Public strFilePath As String
        Public bOutput As Boolean
    End Structure
    '
    Protected objContainer As structContainer
    Protected objFileInfo As System.IO.FileInfo
    '
    Sub New(ByVal p_strFilePath As String, ByVal p_bOutput As Boolean)
        objContainer.strFilePath = ""
        objFileInfo = Nothing
        '
        If p_strFilePath Is Nothing = False AndAlso System.IO.File.Exists(p_strFilePath) = True Then
            objContainer.strFilePath = p_strFilePath
            objFileInfo = New System.IO.FileInfo(objContainer.strFilePath)
            '
            If objFileInfo Is Nothing = False Then
                ' Only reached for an existing file; otherwise the output flag stays False.
                Call Me.setOutputEnable(p_bOutput)
            End If
        End If
    End Sub
    Function getFileInfo() As System.IO.FileInfo
        Return objFileInfo
    End Function
    Sub setOutputEnable(ByVal p_bOutput As Boolean)
        objContainer.bOutput = p_bOutput
    End Sub
    Function getOutputEnable() As Boolean
        Return objContainer.bOutput
    End Function
    Function getContainer() As structContainer
        ' Returns a copy of the structure, so edits to it leave this object unchanged.
        Return objContainer
    End Function
    Sub Dispose()
    End Sub
End Class
