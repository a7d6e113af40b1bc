/*
 * Holds one static table, shared by all code, mapping names to integer codes.
 */
using System.Collections.Generic;

class CodeLookup
{
    internal static Dictionary<string, int> CodesByName; 
}
