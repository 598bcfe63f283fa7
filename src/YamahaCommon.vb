''' <summary>
''' The Yamaha keyboard style file types that the program renames.
''' </summary>
Public Module YamahaCommon

    ' Lowercased and without the dot, as listfiles compares them.
    Public exts() As String = {"sty", "prs", "bcs", "sst", "pst", "pcs"}

    ' The Filter of the Open File(s) dialog, over the same types.
    Public validStyleExtensions As String = "Style Files|*." & String.Join(";*.", exts)

End Module
