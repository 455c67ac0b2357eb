''' <summary>
''' Shows HeaderTitle.rtf in RichTextBox1 and PEFileHeader.rtf in RText1, which MDIParent1 loads.
''' </summary>
Public Class FormHeader
End Class
