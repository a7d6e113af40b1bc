using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.Serialization.Formatters.Binary;
using System.Text;

namespace Utility
{
    public static partial class UsefulFunctions
    {
        /// <summary>The object stored in the file by SaveToFile, or null when it can't be read.</summary>
        public static object LoadFromFile(string fileName)
        {
            try
            {
                using (FileStream fs = File.OpenRead(fileName))
                    return new BinaryFormatter().Deserialize(fs);
            }
            catch (Exception ex)
            {
                RALRAREXLog.Error(ex);
                return null;
            }
        }

        public static void SaveToFile(object obj, string fileName)
        {
            using (FileStream fs = File.Create(fileName))
                new BinaryFormatter().Serialize(fs, obj);
        }

        /// <summary>A deep copy, made by serializing the object and reading it back.</summary>
        public static object ObjCopy(object obj)
        {
            using (MemoryStream ms = new MemoryStream())
            {
                BinaryFormatter bf = new BinaryFormatter();
                bf.Serialize(ms, obj);
                ms.Position = 0;
                return bf.Deserialize(ms);
            }
        }

        public static Stream GenerateStreamFromString(string s)
        {
            return new MemoryStream(Encoding.UTF8.GetBytes(s ?? ""));
        }

        /// <summary>Writes the items one after another, so LoadListFromFile can hand them back one at a time.</summary>
        public static void SaveListToFile<T>(List<T> list, string fileName)
        {
            using (FileStream fs = File.Create(fileName))
            {
                BinaryFormatter bf = new BinaryFormatter();
                new BinaryWriter(fs).Write(list.Count);
                foreach (T item in list)
                    bf.Serialize(fs, item);
            }
        }

        /// <summary>Calls onItem for each item that SaveListToFile stored, in order.</summary>
        public static void LoadListFromFile<T>(string fileName, Action<T> onItem)
        {
            using (FileStream fs = File.OpenRead(fileName))
            {
                BinaryFormatter bf = new BinaryFormatter();
                int count = new BinaryReader(fs).ReadInt32();
                for (int i = 0; i < count; i++)
                    onItem((T)bf.Deserialize(fs));
            }
        }
    }
}
