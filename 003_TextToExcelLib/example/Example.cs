// Example: turns a 26AS statement text file into an Excel workbook.
// mono Example.exe 26AS.txt 26AS.xls
class Example
{
    static void Main(string[] args)
    {
        TextToExcel.Lib.TextToExcelUtil.ConvertTextToExcel(args[0], args[1]);
    }
}
