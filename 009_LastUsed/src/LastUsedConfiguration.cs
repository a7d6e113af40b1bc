using System;
using System.IO;
using System.Xml.Linq;

namespace LastUsed
{
	/// <summary>
	/// What LastUsed keeps between runs, in the user's local application data: the extra include and
	/// exclude filters (LastUsed.config), and the database the report is built in.
	/// </summary>
	public static class LastUsedConfiguration
	{
		private static string DataFolder
		{
			get
			{
				string folder = Path.Combine( Environment.GetFolderPath( Environment.SpecialFolder.LocalApplicationData ), "DorleMex Software", "LastUsed" ) ;
				Directory.CreateDirectory( folder ) ;
				return folder ;
			}
		}

		private static string ConfigFile
		{
			get { return Path.Combine( DataFolder, "LastUsed.config" ) ; }
		}

		public static string IncludeFilters
		{
			get { return GetValue( "IncludeFilters" ) ; }
			set { SetValue( "IncludeFilters", value ) ; }
		}

		public static string ExcludeFilters
		{
			get { return GetValue( "ExcludeFilters" ) ; }
			set { SetValue( "ExcludeFilters", value ) ; }
		}

		/// <summary>The SQLite database that holds the audit log and the file scan.</summary>
		public static string UnifiedDatabase
		{
			get { return Path.Combine( DataFolder, "LastUsed.db3" ) ; }
		}

		private static XElement Load()
		{
			return File.Exists( ConfigFile ) ? XElement.Load( ConfigFile ) : new XElement( "LastUsed" ) ;
		}

		private static string GetValue( string name )
		{
			XElement value = Load().Element( name ) ;
			return value == null ? "" : value.Value ;
		}

		private static void SetValue( string name, string value )
		{
			XElement config = Load() ;
			config.SetElementValue( name, value ) ;
			config.Save( ConfigFile ) ;
		}
	}
}
