/*
 * Holds the state the product's forms share: a per-user data folder, an XML config that is loaded
 * once and cached, sound playback, upkeep of the "Zero day" rule in the service, and licence
 * checking. The Config property reads the config lazily, and SaveConfig writes it back whole;
 * PauseEndTime, InstallLicense and UpdateZeroDay all call SaveConfig. The licence text lives in
 * the config: ReadLicense verifies its signature and parses it, and CurrentLicense turns the
 * result into a LicenseState and a message. Renewal checks run on a pool thread and report back
 * through the RenewalHandler event.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Media;
using System.Security.Cryptography;
using System.Text;
using System.Threading;
using System.Xml.Serialization;
using FileSureInterface;
using QuataLix.PaymentProcessor;
using QuataLix.Properties;
using Utility;

namespace QuataLix
{
	//-------------------------------------------------------------------
	/// <summary>The ICE settings, kept in ICE.config in the data folder.</summary>
	public class ICEConfig
	{
		/// <summary>
		/// XmlSerializer writes and reads each public read/write property and public field,
		/// m_originalLicense included, to and from ICE.config; members missing from the file keep
		/// the defaults set here.
		/// </summary>
		public bool ShowFullPath { get; set; }
		public List<string> ProgramExcludes { get; set; } = new List<string>();
		public DateTime PauseEndTime { get; set; } = new DateTime(2001, 9, 11);

		public bool PlayPauseSound { get; set; } = true;
		public bool PlayResumeSound { get; set; } = true;
		public bool PlayBlockSound { get; set; } = true;
		public bool IgnoreStartUpBlockedSounds { get; set; }
		public bool UnpauseAtStartup { get; set; }
		public string PauseSoundFile { get; set; } = "";
		public string ResumeSoundFile { get; set; } = "";
		public string BlockSoundFile { get; set; } = "";

		public bool ShowPauseMenu { get; set; }
		public bool ShowPauseMessage { get; set; }
		public string PauseMessage { get; set; }
		public bool ShowPassCode { get; set; }
		public string PassCodeQuestion { get; set; }
		public string PassCodeAnswer { get; set; }

		/// <summary>
		/// Holds the licence text as pasted, signature line included; its attributes are not
		/// cached, and ReadLicense verifies the text again on each read.
		/// </summary>
		public string m_originalLicense = "";
	}

	//-------------------------------------------------------------------
	/// <summary>What the ICE forms share: the data folder and config, sounds, the "Zero day" rule and the licence.</summary>
	public static class ICECommon
	{
		public enum LicenseState { Unknown, Active, InGrace, TrialLicense, TrialExpired, Expired }

		public delegate void RecentRenewalResult(bool bCallSuccess, bool bSearchResult);
		/// <summary>
		/// Raised on a thread-pool thread by CheckForRecentRenewal, so a form that subscribes must
		/// marshal to its UI thread before touching controls.
		/// </summary>
		public static event RecentRenewalResult RenewalHandler;

		private const string ZeroDayRuleName = "Zero day";

		// Programs that run other programs' code are never trusted: trusting them would trust all they run.
		private static readonly string[] s_hostPrograms = { "explorer.exe", "cmd.exe", "powershell.exe", "rundll32.exe",
			"svchost.exe", "wscript.exe", "cscript.exe", "mshta.exe", "regsvr32.exe" };

		private static ICEConfig s_config;

		//-------------------------------------------------------------------
		public static string MakeDataPath(string fileName)
		{
			// The folder sits under the current user's roaming application-data folder.
			// CreateDirectory does nothing when the folder already exists, so any call can create
			// it on first use.
			string strFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ICE");
			Directory.CreateDirectory(strFolder);
			return Path.Combine(strFolder, fileName);
		}
		//-------------------------------------------------------------------
		public static ICEConfig Config
		{
			get
			{
				// The config is loaded on first use only and then cached for the process. A
				// missing or unreadable file leaves the default ICEConfig in place, because
				// s_config is set before the read and replaced only on success.
				if (s_config == null)
				{
					s_config = new ICEConfig();
					string strFile = MakeDataPath("ICE.config");
					try
					{
						if (File.Exists(strFile))
						{
							using (FileStream fs = File.OpenRead(strFile))
							{
								s_config = (ICEConfig)new XmlSerializer(typeof(ICEConfig)).Deserialize(fs);
							}
						}
					}
					catch (Exception x)
					{
						RALRAREXLog.Error(x);
					}
				}
				return s_config;
			}
		}
		//-------------------------------------------------------------------
		public static void SaveConfig()
		{
			using (RALRAREXLog.Log.InfoCall())
			{
				// File.Create truncates the old file, so the whole cached config replaces what was
				// on disk.
				using (FileStream fs = File.Create(MakeDataPath("ICE.config")))
				{
					new XmlSerializer(typeof(ICEConfig)).Serialize(fs, Config);
				}
			}
		}
		//-------------------------------------------------------------------
		public static DateTime PauseEndTime
		{
			get { return Config.PauseEndTime; }
			set
			{
				Config.PauseEndTime = value;
				SaveConfig();
			}
		}

		//-------------------------------------------------------------------
		#region SOUNDS
		//-------------------------------------------------------------------
		public static void PlayBlocked()
		{
			// At system startup (up less than 5 minutes) the blocked sound can be left out.
			if (Config.IgnoreStartUpBlockedSounds && Environment.TickCount >= 0 && Environment.TickCount < 5 * 60 * 1000)
			{
				return;
			}
			Play(Config.PlayBlockSound, Config.BlockSoundFile, () => Resources.Slap_Sound);
		}
		//-------------------------------------------------------------------
		public static void PlayPause()
		{
			Play(Config.PlayPauseSound, Config.PauseSoundFile, () => Resources.Power_Down);
		}
		//-------------------------------------------------------------------
		public static void PlayResume()
		{
			Play(Config.PlayResumeSound, Config.ResumeSoundFile, () => Resources.Power_Up);
		}
		//-------------------------------------------------------------------
		private static void Play(bool bEnabled, string strFile, Func<Stream> builtIn)
		{
			if (!bEnabled)
			{
				return;
			}

			// An empty file name means the built-in sound.
			try
			{
				// The built-in sound is fetched through the delegate only when it is needed. Play
				// returns without waiting for the sound to finish, and a bad custom file or
				// playback error is logged rather than raised.
				SoundPlayer player = string.IsNullOrEmpty(strFile) ? new SoundPlayer(builtIn()) : new SoundPlayer(strFile);
				player.Play();
			}
			catch (Exception x)
			{
				RALRAREXLog.Error(x);
			}
		}
		//-------------------------------------------------------------------
		#endregion

		//-------------------------------------------------------------------
		#region ZERO DAY RULE
		//-------------------------------------------------------------------
		public static IFileSureRule GetZeroDayRule(IFileSureService iService)
		{
			if (iService == null)
			{
				return null;
			}

			// Returns the first local rule whose name matches "Zero day", ignoring case. With no
			// match, or with no service, the result is null, and UpdateZeroDay(iService) then does
			// nothing to the rules.
			foreach (IFileSureRule rule in iService.LocalRules)
			{
				if (string.Compare(rule.RuleName, ZeroDayRuleName, true) == 0)
				{
					return rule;
				}
			}
			return null;
		}
		//-------------------------------------------------------------------
		/// <summary>The trusted programs of the rule: its excluding program-name filters.</summary>
		public static IEnumerable<string> LoadProgramFilters(IFileSureRule rule)
		{
			return ProgramFilters(rule, false);
		}
		//-------------------------------------------------------------------
		private static List<string> ProgramFilters(IFileSureRule rule, bool bInclude)
		{
			List<string> ls = new List<string>();
			int iCount = rule.GetProgramNameFilterCount();

			for (int i = 0; i < iCount; i++)
			{
				bool bIsInclude = false;
				// The call reports through bIsInclude whether filter i includes or excludes; only
				// filters of the requested kind are kept, in their original order.
				string strFilter = rule.GetProgramNameFilter(i, ref bIsInclude);
				if (bIsInclude == bInclude)
				{
					ls.Add(strFilter);
				}
			}
			return ls;
		}
		//-------------------------------------------------------------------
		/// <summary>Makes the programs the rule's excluding program-name filters; its including filters stay.</summary>
		public static void UpdateZeroDay(IFileSureRule rule, List<string> programs)
		{
			using (RALRAREXLog.Log.InfoCall())
			{
				if (rule == null)
				{
					return;
				}

				// The including filters are read before EmptyProgramNameFilters clears them all,
				// and they are put back first, so only the excluding set changes. For example,
				// with includes {a.exe} and programs {b.exe, c.exe}, the rule ends with a.exe
				// included and b.exe and c.exe excluded.
				List<string> includes = ProgramFilters(rule, true);
				rule.EmptyProgramNameFilters();
				foreach (string strInclude in includes)
				{
					rule.AddProgramNameFilter(strInclude, true);
				}
				foreach (string strProgram in programs)
				{
					rule.AddProgramNameFilter(strProgram, false);
				}
			}
		}
		//-------------------------------------------------------------------
		/// <summary>Saves the config and puts its trusted programs into the service's "Zero day" rule.</summary>
		public static void UpdateZeroDay(IFileSureService iService)
		{
			using (RALRAREXLog.Log.InfoCall())
			{
				// The config is saved even when the service has no "Zero day" rule; the rule is
				// changed only in memory until SaveRules persists it.
				SaveConfig();

				IFileSureRule rule = GetZeroDayRule(iService);
				if (rule != null)
				{
					UpdateZeroDay(rule, Config.ProgramExcludes);
					iService.SaveRules();
				}
			}
		}
		//-------------------------------------------------------------------
		public static bool CanBeTrusted(string programPath)
		{
			if (string.IsNullOrEmpty(programPath) || programPath.Trim().Length == 0)
			{
				return false;
			}

			string strName = programPath.Trim();
			// Keeps the part after the last backslash or slash and compares it in lower case. For
			// example, "C:\Windows\System32\CMD.EXE" gives "cmd.exe" and is refused, while
			// "C:\Tools\app.exe" is accepted. A bare name is used whole, since LastIndexOfAny then
			// returns -1.
			strName = strName.Substring(strName.LastIndexOfAny(new char[] { '\\', '/' }) + 1);
			return Array.IndexOf(s_hostPrograms, strName.ToLower()) < 0;
		}
		//-------------------------------------------------------------------
		#endregion

		//-------------------------------------------------------------------
		#region LICENSE
		//-------------------------------------------------------------------
		/// <summary>
		/// The attributes of the licence (ContactName, Expiry, grace, expired, Trial) when it verifies, else none.
		/// A licence is Name=Value lines followed by a line Signature=(base64 RSA SHA-1 signature of the lines
		/// before it), verified with the vendor's public key Resources.PublicKey.
		/// </summary>
		public static Hashtable GetUserData(IFileSureService iService)
		{
			// The attributes come only from the licence text kept in the config.
			return ReadLicense(Config.m_originalLicense);
		}
		//-------------------------------------------------------------------
		private static Hashtable ReadLicense(string strLicense)
		{
			Hashtable attribs = new Hashtable();
			string strKey = Resources.PublicKey;
			// Without a public key or a "Signature=" marker, the table comes back empty, which
			// callers treat as having no valid licence.
			int iSignature = string.IsNullOrEmpty(strLicense) ? -1 : strLicense.LastIndexOf("Signature=");

			if (string.IsNullOrEmpty(strKey) || iSignature < 0)
			{
				return attribs;
			}

			try
			{
				// The signed body is everything before the last "Signature=", line breaks
				// included, so any change to its bytes fails verification; the rest, trimmed, is
				// decoded from base64 as the signature.
				string strBody = strLicense.Substring(0, iSignature);
				byte[] signature = Convert.FromBase64String(strLicense.Substring(iSignature + "Signature=".Length).Trim());

				using (RSACryptoServiceProvider rsa = new RSACryptoServiceProvider())
				{
					rsa.FromXmlString(strKey);
					if (!rsa.VerifyData(Encoding.UTF8.GetBytes(strBody), "SHA1", signature))
					{
						return attribs;
					}
				}

				// Each line with an "=" after its first character is split at the first "=" and
				// both sides are trimmed, so "ContactName = x=y" gives key "ContactName" and value
				// "x=y". Lines without "=", or starting with it, are skipped, and a repeated name
				// keeps its last value.
				foreach (string strLine in strBody.Split('\n'))
				{
					int iEquals = strLine.IndexOf('=');
					if (iEquals > 0)
					{
						attribs[strLine.Substring(0, iEquals).Trim()] = strLine.Substring(iEquals + 1).Trim();
					}
				}
			}
			catch (Exception x)
			{
				RALRAREXLog.Error(x);
			}
			return attribs;
		}
		//-------------------------------------------------------------------
		/// <summary>Keeps the licence text when it verifies; false when it does not.</summary>
		public static bool InstallLicense(string strLicense)
		{
			// A text that fails verification, or verifies but has no Name=Value lines, gives an
			// empty table and is rejected; the stored licence then stays as it was.
			if (ReadLicense(strLicense).Count == 0)
			{
				return false;
			}

			Config.m_originalLicense = strLicense;
			SaveConfig();
			return true;
		}
		//-------------------------------------------------------------------
		public static LicenseState CurrentLicense(IFileSureService iService, out string strMessage)
		{
			Hashtable attribs = GetUserData(iService);
			DateTime dtExpiry;

			if (attribs.Count == 0)
			{
				strMessage = "Your ICE evaluation has expired: no days left. Sign up to keep ICE protecting this computer.";
				return LicenseState.TrialExpired;
			}

			if (!DateTime.TryParse(attribs["Expiry"] as string, out dtExpiry))
			{
				strMessage = "The ICE license has no expiry date.";
				return LicenseState.Unknown;
			}

			// Keys are matched case-sensitively. A verified licence with Trial and a future Expiry
			// gives TrialLicense. Without Trial, a past Expiry and a "grace" key give InGrace, and
			// a past Expiry without "grace" gives Expired.
			bool bTrial = attribs.ContainsKey("Trial");
			if (dtExpiry > DateTime.Now)
			{
				strMessage = string.Format("ICE {0} until {1}.", bTrial ? "trial" : "licensed", dtExpiry.ToShortDateString());
				return bTrial ? LicenseState.TrialLicense : LicenseState.Active;
			}

			if (!bTrial && attribs.ContainsKey("grace"))
			{
				strMessage = "Your ICE license has expired and is in its grace period. Please add a payment.";
				return LicenseState.InGrace;
			}

			strMessage = string.Format("Your ICE {0} expired on {1}.", bTrial ? "evaluation" : "license", dtExpiry.ToShortDateString());
			return bTrial ? LicenseState.TrialExpired : LicenseState.Expired;
		}
		//-------------------------------------------------------------------
		/// <summary>Asks the payment service, on another thread, whether the licence was renewed; answers through RenewalHandler.</summary>
		public static void CheckForRecentRenewal(IFileSureService iService)
		{
			// The contact name is read on the calling thread before the work is queued. It is null
			// when there is no verified licence or no ContactName line, and it is passed on as it
			// is.
			string strContact = GetUserData(iService)["ContactName"] as string;

			ThreadPool.QueueUserWorkItem(delegate
			{
				bool bCallSuccess = false;
				bool bRenewed = false;

				try
				{
					PaymentProcessing payments = new PaymentProcessing();
					payments.Url = Settings.Default.QuataLix_PaymentProcessor_PaymentProcessing;
					bRenewed = payments.CheckForRenewal(strContact);
					bCallSuccess = true;
				}
				catch (Exception x)
				{
					RALRAREXLog.Error(x);
				}

				// With no subscriber the result is dropped; a failed call reports false for both
				// values.
				RenewalHandler?.Invoke(bCallSuccess, bRenewed);
			});
		}
		//-------------------------------------------------------------------
		#endregion
	}
}
