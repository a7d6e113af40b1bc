using System;

namespace FileSureCommon
{
    public static partial class FileSureConfiguration
    {
        /// <summary>The product's name, as titles and exported files show it.</summary>
        public static string ProductName
        {
            get { return "FileSure"; }
        }

        /// <summary>The folder the product is installed in: the folder of the running program.</summary>
        public static string GetRootPath()
        {
            return AppDomain.CurrentDomain.BaseDirectory;
        }
    }
}
