using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using FileSureInterface;

namespace LastUsed
{
	/// <summary>
	/// A named list of include/exclude filters, tried in order: the first filter that matches a path
	/// decides whether the rule takes it; a path no filter matches is not taken.
	/// </summary>
	public class FileRule
	{
		public string RuleName ;
		public List<RuleFilter> RuleFilters { get ; set ; }
		public bool AppliesToFiles ;
		public bool AppliesToFolders ;

		public FileRule( string ruleName )
		{
			RuleName = ruleName ;
			RuleFilters = new List<RuleFilter>() ;
		}

		public bool CheckFilters( string path )
		{
			foreach( RuleFilter filter in RuleFilters )
			{
				if( Matches( filter.Filter, path ) )
				{
					return filter.IsInclude ;
				}
			}

			return false ;
		}

		/// <summary>
		/// True when the whole path matches one of the ';'-separated DOS wildcards (* any run of
		/// characters, ? one character), ignoring case.
		/// </summary>
		private static bool Matches( string filter, string path )
		{
			foreach( string wildcard in filter.Split( ';' ) )
			{
				string pattern = wildcard.Trim() ;
				if( pattern.Length == 0 )
				{
					continue ;
				}

				string regex = "^" + Regex.Escape( pattern ).Replace( @"\*", ".*" ).Replace( @"\?", "." ) + "$" ;
				if( Regex.IsMatch( path, regex, RegexOptions.IgnoreCase | RegexOptions.Singleline ) )
				{
					return true ;
				}
			}

			return false ;
		}

		public override string ToString()
		{
			return RuleName ;
		}
	}
}
