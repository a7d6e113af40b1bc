using System;
using System.Collections.Generic;

namespace Utility
{
    /// <summary>Replaces tokens such as "&lt;%DefaultEmail%&gt;" in a text with the values given for them.</summary>
    public class MergeList
    {
        private readonly Dictionary<string, string> m_variables = new Dictionary<string, string>();

        public void AddVariable(string token, string value)
        {
            m_variables[token] = value;
        }

        /// <summary>The text with every known token replaced; unknown tokens stay as they are.</summary>
        public string Merge(string text)
        {
            foreach (KeyValuePair<string, string> variable in m_variables)
            {
                text = text.Replace(variable.Key, variable.Value);
            }
            return text;
        }
    }
}
