using System.Configuration;

namespace QuataLix.Properties
{
	//-------------------------------------------------------------------
	internal sealed partial class Settings
	{
		//-------------------------------------------------------------------
		/// <summary>
		/// Mono writes a setting still at its default as an empty value, read back empty: each is set
		/// to its value first, so that defaults are written too.
		/// </summary>
		public override void Save()
		{
			foreach (SettingsProperty property in Properties)
				this[property.Name] = this[property.Name];
			base.Save();
		}
	}
}
