// Stand-in for Crystal Reports for Visual Studio, namespace CrystalDecisions.Shared: the export
// option classes and enums that the program's report viewer fills before ReportDocument.Export.
// Only the members the program uses are here.
namespace CrystalDecisions.Shared
{
    public enum ExportFormatType
    {
        NoFormat = 0,
        WordForWindows = 3,
        Excel = 4,
        PortableDocFormat = 5,
        HTML40 = 7,
        Text = 8,
        CharacterSeparatedValues = 9,
    }

    public enum ExportDestinationType
    {
        NoDestination = 0,
        DiskFile = 1,
    }

    public class ExportOptions
    {
        public ExportDestinationType ExportDestinationType { get; set; }
        public ExportFormatType ExportFormatType { get; set; }
        public ExportDestinationOptions DestinationOptions { get; set; }
        public ExportFormatOptions FormatOptions { get; set; }
    }

    public abstract class ExportDestinationOptions { }

    public class DiskFileDestinationOptions : ExportDestinationOptions
    {
        public string DiskFileName { get; set; }
    }

    public abstract class ExportFormatOptions { }

    public class ExcelFormatOptions : ExportFormatOptions { }

    public class PdfRtfWordFormatOptions : ExportFormatOptions { }

    public class HTMLFormatOptions : ExportFormatOptions { }

    public class CharacterSeparatedValuesFormatOptions : ExportFormatOptions { }

    public class TextFormatOptions : ExportFormatOptions { }
}
