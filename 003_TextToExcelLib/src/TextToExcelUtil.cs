/*
 * Chains the steps: reads the text file's lines, parses them into part tables, and exports that
 * DataSet to Excel.
 */
namespace TextToExcel.Lib
{
    public class TextToExcelUtil
    {
        public static void ConvertTextToExcel(string textPath, string outputExcelPath)
        {
            ReadText readText = new ReadText(textPath);
            ProcessText processText = new ProcessText(readText.GetAllLines());
            ExcelExportUtil.DataSetToExcel(processText.PartABCDataSet, outputExcelPath);
        }
    }
}
