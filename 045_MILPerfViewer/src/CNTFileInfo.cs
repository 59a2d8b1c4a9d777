namespace CNTFiles
{
    using System;
    using System.Collections.Generic;
    using System.IO;

    /// <summary>
    /// A counter file (.cnt), plain text: the first line names a category, each further line
    /// one of its counters, checked by default. Blank lines are skipped.
    /// </summary>
    public class CCNTFileInfo
    {
        private static string m_CategoryName;
        private static string[] m_DefaultCounters;

        public static void InitCNTInfo(string FileName)
        {
            List<string> Lines = new List<string>();
            foreach (string Line in File.ReadAllLines(FileName))
                if (Line.Trim().Length > 0)
                    Lines.Add(Line.Trim());
            m_CategoryName = Lines.Count > 0 ? Lines[0] : "";
            m_DefaultCounters = Lines.Count > 0 ? Lines.GetRange(1, Lines.Count - 1).ToArray() : new string[0];
        }

        public static string GetCategoryName()
        {
            return m_CategoryName;
        }

        public static string[] GetDefaultCounters()
        {
            return m_DefaultCounters;
        }
    }
}
