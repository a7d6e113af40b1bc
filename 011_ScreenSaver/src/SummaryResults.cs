/*
 * Parses one result block from a string array into a named DataTable, advancing the caller's index
 * by ref so that consecutive blocks can be read in turn.
 */
using System;
using System.Runtime.CompilerServices;
using System.Data;

namespace ScreenSaver
{
   public class SummaryResults
   {
      public int     m_summaryType;
      public string  m_alertName;
      public DataTable m_data;

      public SummaryResults(string[] strs, ref int startingIndex)
      {
         m_summaryType = Convert.ToInt32(strs[ startingIndex++]);
         m_alertName = strs[ startingIndex++];

         m_data = new DataTable(m_alertName);

         int recordCount =Convert.ToInt32(strs[ startingIndex++]);
         // With zero records, the table keeps its name but has no columns, and no header line is
         // consumed.
         if (recordCount == 0)
         {
            return;
         }

         string[] parts = strs[startingIndex++].Split(',');

         m_data.Columns.Add( "Count", typeof(System.Int32));

         foreach (string str in parts)
         {
            m_data.Columns.Add( str, typeof(string));
         }

         for (int row = 0; row < recordCount; row++)
         {
            string str = strs[startingIndex++].Trim();
            parts = str.Split(',');
            int column = 0;

            DataRow datarow = m_data.NewRow();

            // Stepping by two keeps only even positions, so "5,x,a,y" fills Count with "5" and the
            // next column with "a".
            for (int i = 0; i < parts.Length; i++, i++)
            {
               datarow[column++] = parts[i].Trim();
            }
            m_data.Rows.Add( datarow);

         }
      }
   }

}
