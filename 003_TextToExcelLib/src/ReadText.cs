/*
 * Holds a file path and, on request, reads the whole file into memory as an array of lines.
 */
using System.IO;
using System;

namespace TextToExcel.Lib
{
    public class ReadText
    {
        private String Path { get; set; }

        public ReadText(String path)
        {
            Path = path;
        }

        public String[] GetAllLines()
        {
           return File.ReadAllLines(Path);
        }
    }
}
