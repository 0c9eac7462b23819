' Stand-in for CrystalDecisions.Shared.ExportFormatType (Crystal Reports is not served):
' only the members src/frmRptViewer.vb names. Every format is exported as the same plain text.
Namespace CrystalDecisions.Shared

    Public Enum ExportFormatType
        Text
        PortableDocFormat
        Excel
        HTML40
        CharacterSeparatedValues
        RichText
        TabSeperatedText
        ExcelRecord
        WordForWindows
        Xml
    End Enum

End Namespace
