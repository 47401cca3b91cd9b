/*
 * Static helpers convert between text, files and Base64: text goes through UTF-8 bytes, and files
 * are read or written as raw bytes.
 */
using System;
using System.Text;

namespace EPOXML
{
    public class SharedFunction
    {
        public static string ConvertStringToBase64(string inputText)
        {
            byte[] textBytes = System.Text.Encoding.UTF8.GetBytes(inputText);
            return System.Convert.ToBase64String(textBytes);
        }
        public static string ConvertBase64toString(string encodedText)
        {
            byte[] textBytes = System.Convert.FromBase64String(encodedText);
            return System.Text.Encoding.UTF8.GetString(textBytes);
        }
        public static string LoadBase64File(string FileName)
        {
            // The length is taken first so one ReadBytes call asks for the whole file;
            // Convert.ToInt32 throws OverflowException above int.MaxValue bytes.
            long fileSize = new System.IO.FileInfo(FileName).Length;
            using System.IO.FileStream fileStream = new System.IO.FileStream(FileName,
            System.IO.FileMode.Open, System.IO.FileAccess.Read);
            using System.IO.BinaryReader binaryReader = new System.IO.BinaryReader(fileStream);
            byte[] textBytes = binaryReader.ReadBytes(System.Convert.ToInt32(fileSize));
            return System.Convert.ToBase64String(textBytes);
        }
        public static bool SaveBase64toFile(string encodedText, string FileName)
        {
            // Decoding comes before the delete, so malformed Base64 throws FormatException and
            // leaves any existing file in place.
            byte[] textBytes = System.Convert.FromBase64String(encodedText);
            if (System.IO.File.Exists(FileName))
            {
                System.IO.File.Delete(FileName);
            }
            using (System.IO.FileStream fileStream = System.IO.File.Create(FileName))
            {
                fileStream.Write(textBytes, 0, textBytes.Length);
            }
            // The result is true whenever no exception is thrown; failures arrive as exceptions,
            // never as false.
            return true;
        }
    }
}
