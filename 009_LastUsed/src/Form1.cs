/*
 * Finds files on fixed drives that have not been modified since a chosen date and have no entry in
 * a FileSure audit log, and writes them to a CSV file on the desktop. A Start click turns the
 * checked rules and the filter text boxes into FileRule filters and then runs a chain of steps. A
 * background worker writes the audit log into the unified SQLite database. A finder thread then
 * feeds old files into the shared m_filesFound queue while a second thread drains it in batches
 * into a FileScan table. A UI timer watches both threads and, once both have ended, a second
 * worker builds the report, with progress passed through the shared m_currentStatus string.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Security;
using System.Security.AccessControl;
using System.Security.Principal;
using System.Threading;
using System.Windows.Forms;
using FileSureInterface;
using Infragistics.Win.UltraWinToolTip;
using LastUsed.Properties;
using System.Data.SQLite;
using TracerX;
using Utility;

namespace LastUsed
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Work queue shared by the two scan threads: EnumerateFiles appends files that passed the
		/// age and filter checks, and PopulateDatabase removes them from the front in batches of up
		/// to 100; both sides lock on the list itself.
		/// </summary>
		private List<RALRAREXFileInfoStore> m_filesFound ;
		/// <summary>
		/// Folders skipped because their path exceeded 220 characters; CheckFolder fills it during
		/// the scan and BuildReport writes it at the top of the CSV.
		/// </summary>
		private List<string> m_foldersToLong ;
		private int m_iFilesFound ;
		/// <summary>
		/// Latest progress text, written by the worker threads and read by the two timer ticks for
		/// the status label.
		/// </summary>
		private string m_currentStatus ;
		/// <summary>
		/// Controllers for the finder and database threads; the thread bodies poll their m_bStop
		/// flag, and the update timer and the Close button watch IsAlive.
		/// </summary>
		private RALRAREXThreadManagment m_tFindFiles ;
		private RALRAREXThreadManagment m_tProcessFiles ;
		/// <summary>
		/// Connection to the FileSure service, set in Form1_Load; stays null when the connection
		/// fails.
		/// </summary>
		private IFileSureService m_iFileSure ;
		/// <summary>
		/// Checked rules that apply to files, plus the optional Custom rule from the text boxes; a
		/// file is kept if any of them matches.
		/// </summary>
		private List<FileRule> m_fileFilters ;
		private List<FileRule> m_folderFilters ;
		/// <summary>
		/// Holds the single ExcludeFolder rule built by bnStart_Click; CheckFolder lets the
		/// enumerator into a folder only when this rule matches it.
		/// </summary>
		private List<FileRule> m_folderExcludeFilters ;
		/// <summary>
		/// Cutoff date: files modified after it, or present in the audit log, are left out of the
		/// report.
		/// </summary>
		private DateTime m_dtUsedSince ;
		private long m_lUnixTime ;

		/// <summary>
		/// Initializes a new instance of the <see cref="Form1"/> class.
		/// </summary>
		public Form1()
		{
			InitializeComponent();
			m_iFileSure	= null ;
			m_currentStatus = "" ;
			// Default cutoff of one year ago, copied into the date picker when the form loads.
			m_dtUsedSince = DateTime.Now.AddYears( -1 ) ;
		}

		/// <summary>
		/// Handles the Load event of the Form1 control.
		/// </summary>
		private void Form1_Load( object sender, EventArgs e )
		{
			// Start stays disabled if the service can't be reached, so no run can begin without
			// m_iFileSure.
			bnStart.Enabled = false ;

			String errorInfo = "" ;
			m_iFileSure = Helper.ConnectToService( "127.0.0.1", ref errorInfo ) ;
			if( m_iFileSure == null )
			{
				MessageBox.Show( errorInfo ) ;
				// Returning here leaves the filter lists unbuilt and the list boxes empty.
				return ;
			}

			bnStart.Enabled = true ;

			tbIncludeFilters.Text = LastUsedConfiguration.IncludeFilters ;
			tbExcludeFilters.Text = LastUsedConfiguration.ExcludeFilters ;

			// Build a list of filters
			m_fileFilters		= new List<FileRule>() ;
			m_folderFilters		= new List<FileRule>() ;
			m_foldersToLong		= new List<string>() ;

			foreach( IFileSureRule rule in m_iFileSure.LocalRules )
			{
				if( rule.Active )
				{
					// Only rules whose DriveType bit mask includes fixed drives are offered,
					// matching the scan, which walks fixed drives only.
					if( ( rule.DriveType & (uint)FolderTypeEnum.Fixed ) != 0 )
					{
						FileRule fileRule = new FileRule( rule.RuleName ) ;
						fileRule.RuleFilters = rule.FilenameFilters ;
						fileRule.AppliesToFiles = rule.IsApplyingToFiles ;
						fileRule.AppliesToFolders = rule.IsApplyingToFolders ;
						// Each rule is added already checked; bnStart_Click later sorts the
						// checked ones by AppliesToFiles and AppliesToFolders.
						clbIncludeFilters.Items.Add( fileRule, true ) ;
					}
				}
			}

			// Master rules are handled the same way and appended after the local ones.
			foreach( IFileSureRule rule in m_iFileSure.MasterRules )
			{
				if( rule.Active )
				{
					if( ( rule.DriveType & (uint)FolderTypeEnum.Fixed ) != 0 )
					{
						FileRule fileRule = new FileRule( rule.RuleName ) ;
						fileRule.RuleFilters = rule.FilenameFilters ;
						fileRule.AppliesToFiles =rule.IsApplyingToFiles ;
						fileRule.AppliesToFolders = rule.IsApplyingToFolders ;
						clbIncludeFilters.Items.Add( fileRule, true ) ;
					}
				}
			}

			// Default folder patterns, all checked; each entry that is still checked becomes an
			// exclude filter in bnStart_Click.
			clbIgnoreFolders.Items.Add( @"C:\$Recycle.Bin", true ) ;
			clbIgnoreFolders.Items.Add( @"*\Temp*", true ) ;
			clbIgnoreFolders.Items.Add( @"C:\Program files*", true ) ;
			clbIgnoreFolders.Items.Add( @"C:\Windows\*", true ) ;

			dtLastUsed.Value = m_dtUsedSince ;
		}

		enum ProcessingState
		{
			Stopped,
			QueryingFileSure,
			FinishedQueryingFileSure,
			SearchingFileSystem,
			FinishedSearchingFileSystem,
			BuildingReport,
			FinishedBuildingReport
		}


		private void StartFileSureQuery()
		{
			lblFileSureStatus.Text = "Querying FileSure service for audit log" ;
			lblFileSureStatus.Visible = true ;

			QueyFileSureForAuditLog() ;
		}

		/// <summary>
		/// Runs the first step of a run off the UI thread; on success it hands over to
		/// FileSureQueryComplete, which starts the file scan, and on failure it restores the inputs
		/// and shows the error.
		/// </summary>
		private void QueyFileSureForAuditLog()
		{
			BackgroundWorker bw = new BackgroundWorker() ;

			bw.DoWork += ( object to, DoWorkEventArgs args ) =>
				{
					string tempFilename = Path.GetTempFileName() ;
					// The report runs from the cutoff to one month past now, so every audited
					// access since the cutoff falls inside it.
					m_iFileSure.GenerateReport( m_dtUsedSince, DateTime.Now.AddMonths(1), tempFilename ) ;

					// Move audit log into the database used for queries
					string filename = LastUsedConfiguration.UnifiedDatabase ;
					// The previous database is deleted first because File.Move fails when the
					// destination already exists.
					if( File.Exists( filename ) )
					{
						File.Delete( filename ) ;
					}
					File.Move( tempFilename, filename );
				} ;

			bw.RunWorkerCompleted += ( object to, RunWorkerCompletedEventArgs args ) =>
				{
					// RunWorkerCompleted runs on the UI thread, so the label and message box can
					// be touched here; an exception thrown in DoWork arrives as args.Error.
					if( args.Error != null )
					{
						lblFileSureStatus.Text = "Audit log could not be generated" ;
						EnableInputs() ;
						MessageBox.Show( args.Error.Message ) ;
						return ;
					}
					FileSureQueryComplete() ;
				} ;

			bw.RunWorkerAsync() ;
		}

		private void FileSureQueryComplete()
		{
			lblFileSureStatus.Text = "Audit log generated" ;

			StartFileScan() ;
		}

		/// <summary>
		/// Starts the producer/consumer pair for the file system pass, plus the timer that watches
		/// them.
		/// </summary>
		private void StartFileScan()
		{
			string searchFolders = "" ;
			DriveInfo[] aDriveInfo = DriveInfo.GetDrives();
			foreach( DriveInfo oDrive in aDriveInfo )
			{
				if( oDrive.DriveType == DriveType.Fixed )
				{
					// Roots are joined with semicolons, so drives C and D give C:\;D:\; and the
					// whole string is passed to FileSystemEnumerator.
					searchFolders = searchFolders + oDrive.Name + ";" ;
				}
			}

			// The queue must exist before either thread starts, since both touch it right away.
			m_filesFound	= new List<RALRAREXFileInfoStore>() ;
			Thread enumerateFilesThread = new System.Threading.Thread( EnumerateFiles ) ;
			m_tFindFiles	= new RALRAREXThreadManagment( "FindFiles" ) ;
			m_tFindFiles.m_thread = enumerateFilesThread ;
			// The finder starts before the database thread so that PopulateDatabase's loop, which
			// runs while the finder is alive or the queue is non-empty, does not find a dead
			// finder and an empty queue and exit at once.
			enumerateFilesThread.Start( searchFolders ) ;

			Thread populatingDatabaseThread		= new System.Threading.Thread( PopulateDatabase ) ;
			m_tProcessFiles	= new RALRAREXThreadManagment( "PopulateDatabase" ) ;
			m_tProcessFiles.m_thread = populatingDatabaseThread ;
			m_tProcessFiles.Start() ;

			// From here tm_updateCurrentFile_Tick shows progress and calls FinishedFileScan once
			// both threads have ended.
			tm_updateCurrentFile.Enabled = true ;
			tm_updateCurrentFile.Start() ;
		}

		/// <summary>
		/// Gives the inputs back once a run ends, whether or not it produced a report.
		/// </summary>
		private void EnableInputs()
		{
			lblCurrentStatus.Visible = false ;
			bnStart.Enabled = true ;
			dtLastUsed.Enabled = true ;
			clbIncludeFilters.Enabled = true ;
			tbIncludeFilters.Enabled = true ;
			tbExcludeFilters.Enabled = true ;
			clbIgnoreFolders.Enabled = true ;
		}

		private void FinishedFileScan()
		{
			// The update timer stops first so its tick does not call this method again while the
			// report is being built.
			tm_updateCurrentFile.Stop() ;

			BackgroundWorker bw = new BackgroundWorker() ;

			bw.DoWork += ( object to, DoWorkEventArgs args ) =>
				{
					BuildReport() ;
				} ;

			// Inputs are re-enabled whether or not the report succeeded; the progress timer stops
			// here because the build is over.
			bw.RunWorkerCompleted += ( object to, RunWorkerCompletedEventArgs args ) =>
				{
					EnableInputs() ;
					tm_buildingReport.Stop() ;

					if( args.Error != null )
					{
						MessageBox.Show( "Oldfiles report could not be built: " + args.Error.Message ) ;
						return ;
					}
					MessageBox.Show( "Oldfiles report has been saved to the desktop" ) ;
				} ;

			bw.RunWorkerAsync() ;

			// tm_buildingReport keeps the status label showing BuildReport's progress text.
			tm_buildingReport.Enabled = true ;
			tm_buildingReport.Start() ;
		}

		/// <summary>
		/// This needs to be fast
		/// </summary>
		/// <param name="fi"></param>
		/// <returns></returns>
		private bool MatchesFilters( FileInfo fi )
		{
			// A file is kept if any one file rule accepts its full path; with no file rules
			// checked and both text boxes empty, no file matches.
			foreach( FileRule filter in m_fileFilters )
			{
				if( filter.CheckFilters( fi.FullName ) )
				{
					return true ;
				}
			}

			return false ;
		}

		/// <summary>
		/// Should this folder be searched for old filess
		/// </summary>
		/// <param name="pathToCheck">folder path to check</param>
		/// <returns>true if recursion should into the folder if the folder isn't on the exclude list</returns>
		private bool CheckFolder( string pathToCheck )
		{
			// Paths longer than 220 characters are not entered; they are logged and listed so the
			// report can show them as ignored.
			if( pathToCheck.Length > 220 )
			{
				RALRAREXLog.Log.Error( "*** folder too long: " + pathToCheck ) ;
				m_foldersToLong.Add( pathToCheck ) ;
				return false ;
			}

			// Returning true lets the enumerator recurse into the folder; the rule built in
			// bnStart_Click pairs the checked ignore patterns, as excludes, with a catch-all
			// include.
			foreach( FileRule filter in m_folderExcludeFilters )
			{
				if( filter.CheckFilters( pathToCheck ) )
				{
					return true ;
				}
			}

			return false ;
		}

		/// <summary>
		/// Producer thread body: walks the fixed drives and queues, for PopulateDatabase, each old
		/// file that passes the filters.
		/// </summary>
		private void EnumerateFiles( object o )
		{
			string searchPath = o as string ;

			int filesFound = 0 ;
			using( FileSystemEnumerator fse = new FileSystemEnumerator( searchPath, true ) )
			{
				IEnumerable<FileInfo> allFiles = null ;
				try
				{
					// CheckFolder decides for each folder whether the enumerator goes into it; if
					// setting up the enumeration throws, the thread ends and the queue stays
					// empty.
					allFiles = fse.Matches( (string folderInfo ) => { return CheckFolder( folderInfo ) ; } ) ;
				}
				catch( Exception e )
				{
					System.Diagnostics.Trace.WriteLine( e ) ;
					return ;
				}

				foreach( FileInfo fi in allFiles )
				{
					// Polled once per file so bnClose_Click can stop the walk promptly.
					if( m_tFindFiles.m_bStop )
					{
						return ;
					}

					DateTime dtCheck = DateTime.Now ;
					try
					{
						dtCheck = fi.LastWriteTime ;
					}
					catch( Exception e1 )
					{
						// If the write time can't be read, the current time is used, which puts
						// the file after the cutoff unless the cutoff lies in the future, so the
						// file is skipped.
						dtCheck = DateTime.Now ;
					}
					// Only files last written on or before the cutoff go on; with a cutoff of one
					// year ago, a file written last month is skipped here.
					if( dtCheck > m_dtUsedSince )
					{
						continue ;
					}

					if( !MatchesFilters( fi ) )
					{
						lock( m_currentStatus )
						{
							m_currentStatus = "Ignoring-" + fi.FullName ;
						}
						continue ;
					}
					filesFound++ ;

					lock( m_filesFound )
					{
						RALRAREXFileInfoStore fis = null ;
						try
						{
							// If the store can't be built for this file, the file is left out
							// without a message, but both counters still advance.
							fis = new RALRAREXFileInfoStore( fi.FullName ) ;
						}
						catch( Exception e )
						{}

						if( fis != null )
						{
							m_filesFound.Add( fis ) ;
						}

						lock( m_currentStatus )
						{
							m_currentStatus = "Found: " + fi.FullName ;
						}
						m_iFilesFound++ ;
					}
				}
			}

			lock( m_currentStatus )
			{
				m_currentStatus = "Finished searched files" ;
			}
		}

		/// <summary>
		/// Create FileSure audit log subset and add additional details
		/// </summary>
		private void PopulateDatabase()
		{
			// Consumer thread body: fills the FileScan table in the same database file that holds
			// the audit log, so BuildReport can read both from one connection.
			using( RALRAREXLog.Log.InfoCall() )
			{
				// Caches owner names by SID so each distinct owner is translated only once.
				Dictionary<IdentityReference, string> sidToName = new Dictionary<IdentityReference, string>() ;

				SQLiteConnection conn = new SQLiteConnection( "Data Source=" + LastUsedConfiguration.UnifiedDatabase ) ;
				conn.Open() ;

				// The table and its index are recreated on every run, so the table holds only
				// files from this scan.
				DataSupport.DropTableIfExists( conn, "FileScan" ) ;
				DataSupport.DropIndexIfExists( conn, "TestIndex" ) ;
				SQLiteCommand sql1 = new SQLiteCommand( "Create Table FileScan(filePath TEXT, fileName TEXT, extension TEXT, fileSize INTEGER, createTime DATETIME, lastAccess DATETIME, lastMod DATETIME, owner TEXT);", conn ) ;
				sql1.ExecuteNonQuery() ;
				// The unique index on filePath, together with Insert or Replace, means a path
				// queued twice keeps only its last row.
				sql1 = new SQLiteCommand( "Create unique index TestIndex on FileScan(filePath);", conn ) ;
				sql1.ExecuteNonQuery() ;

				SQLiteCommand cmd = conn.CreateCommand() ;
				cmd.CommandText = "Insert or Replace into FileScan(filePath, fileName, extension, fileSize, createTime, lastAccess, lastMod, owner) values (@filePath, @fileName, @extension, @fileSize, @createTime, @lastAccess, @lastMod, @owner);" ;

				bool bFindOwner = true ;

				SQLiteParameter param1 = null ;
				SQLiteParameter param2 = null ;
				SQLiteParameter param3 = null ;
				SQLiteParameter param4 = null ;
				SQLiteParameter param5 = null ;
				SQLiteParameter param6 = null ;
				SQLiteParameter param7 = null ;
				SQLiteParameter param8 = null ;
				// The loop keeps going while the finder may still add files, and after the finder
				// ends it runs until the queue is empty.
				while( m_tFindFiles.m_thread.IsAlive || ( m_filesFound.Count > 0 ) )
				{
					if( m_tProcessFiles.m_bStop )
					{
						break ;
					}

					// Slurp up a bunch of files to reduce lock contention ... not sure why this helps
					List<RALRAREXFileInfoStore> fileToProcess = new List<RALRAREXFileInfoStore>() ;
					lock( m_filesFound )
					{
						// Takes up to 100 entries from the front under one lock; with 250 queued,
						// the batches are 100, 100 and 50.
						for( int i = 0 ; i < 100 ; i++ )
						{
							if( m_filesFound.Count > 0 )
							{
								RALRAREXFileInfoStore fi = m_filesFound[ 0 ] ;
								m_filesFound.RemoveAt( 0 ) ;
								fileToProcess.Add( fi ) ;
							}
						}
					}

					// Wrap in a transaction for better performance
					using( SQLiteTransaction transaction = conn.BeginTransaction() )
					{
						foreach( RALRAREXFileInfoStore fileInfo in fileToProcess )
						{
							lock( m_currentStatus )
							{
								m_currentStatus = "Adding " + fileInfo.FullName ;
							}

							// Each parameter is added to the command on the first row and only has
							// its value replaced after that, so the one insert command is reused
							// for every file.
							if( param1 == null )
							{
								param1 = cmd.Parameters.AddWithValue( "@filePath", fileInfo.FullName ) ;
							}
							else
							{
								param1.Value = fileInfo.FullName ;
							}

							if( param2 == null )
							{
								param2 = cmd.Parameters.AddWithValue( "@fileName", Path.GetFileName( fileInfo.FullName ) ) ;
							}
							else
							{
								param2.Value = Path.GetFileName( fileInfo.FullName ) ;
							}

							if( param3 == null )
							{
								param3 = cmd.Parameters.AddWithValue( "@extension", Path.GetExtension( fileInfo.FullName ) ) ;
							}
							else
							{
								param3.Value = Path.GetExtension( fileInfo.FullName ) ;
							}

							if( param4 == null )
							{
								param4 = cmd.Parameters.AddWithValue( "@fileSize", fileInfo.FileSize ) ;
							}
							else
							{
								param4.Value = fileInfo.FileSize ;
							}

							if( param5 == null )
							{
								param5 = cmd.Parameters.AddWithValue( "@createTime", fileInfo.CreationTime ) ;
							}
							else
							{
								param5.Value = fileInfo.CreationTime ;
							}

							if( param6 == null )
							{
								param6 = cmd.Parameters.AddWithValue( "@lastAccess", fileInfo.LastAccessTime ) ;
							}
							else
							{
								param6.Value = fileInfo.LastAccessTime ;
							}

							if( param7 == null )
							{
								param7 = cmd.Parameters.AddWithValue( "@lastMod", fileInfo.LastWriteTime ) ;
							}
							else
							{
								param7.Value = fileInfo.LastWriteTime ;
							}

							string owner = "" ;
							if( bFindOwner )
							{
								try
								{
									// The owner is read as a SID and translated to an account
									// name; a SID with no mapped account keeps its string form,
									// and any other failure is logged and leaves the owner empty.
									FileSecurity security = File.GetAccessControl( fileInfo.FullName ) ;
									IdentityReference ownerSID = security.GetOwner( typeof( SecurityIdentifier ) ) ;
									if( sidToName.ContainsKey( ownerSID ) )
									{
										owner = sidToName[ ownerSID ] ;
									}
									else
									{
										try
										{
											IdentityReference ownerIdRef = ownerSID.Translate( typeof( NTAccount ) ) ;
											owner = ownerIdRef.Value ;
										}
										catch( IdentityNotMappedException e )
										{
											owner = ownerSID.Value ;
										}
										// Translated names and SID fallbacks are both cached.
										sidToName[ ownerSID ] = owner ;
									}
								}
								catch( Exception e )
								{
									RALRAREXLog.Error( e ) ;
								}
							}

							if( param8 == null )
							{
								param8 = cmd.Parameters.AddWithValue( "@owner", owner ) ;
							}
							else
							{
								param8.Value = owner ;
							}

							// A failed insert is logged and skipped, so one bad row does not lose
							// the rest of the batch.
							try
							{
								cmd.ExecuteNonQuery() ;
							}
							catch( Exception e )
							{
								RALRAREXLog.Error( e ) ;
							}
						}

						transaction.Commit() ;

						if( m_tProcessFiles.m_bStop )
						{
							break ;
						}

						// An empty batch means nothing new has been queued yet; waiting 2 seconds
						// keeps the loop from spinning on the queue.
						if( fileToProcess.Count == 0 )
						{
							m_tProcessFiles.DelayInSeconds( 2 ) ;
						}
					}
				}

				conn.Close() ;
			}
		}

		/// <summary>
		/// Runs on a background worker after both scan threads have ended: it loads the audit log
		/// into memory, then writes each FileScan row that is old and unaudited to a CSV file on
		/// the desktop.
		/// </summary>
		private void BuildReport()
		{
			using( RALRAREXLog.Log.InfoCall() )
			{
				// Generate report using database
				Dictionary<string, DateTime> auditLog = new Dictionary<string, DateTime>() ;

				SQLiteConnection conn = new SQLiteConnection( "Data Source=" + LastUsedConfiguration.UnifiedDatabase ) ;
				try
				{
					conn.Open() ;

					// The LastReadFileSure resource query supplies the audit rows, whose columns
					// are read by position as time, path, operation and user.
					SQLiteCommand sql1 = new SQLiteCommand( Resources.LastReadFileSure, conn ) ;
					SQLiteDataReader reader = sql1.ExecuteReader() ;

					while( reader.Read() )
					{
						long unixTime = Convert.ToInt64( reader[ 0 ] ) ;
						// Paths are lowercased here and again for FileScan rows, so the lookup
						// below ignores case.
						String fullPath = Convert.ToString( reader[ 1 ] ).ToLower() ;
						String operation = Convert.ToString( reader[ 2 ] ).ToLower() ;
						String userId = Convert.ToString( reader[ 3 ] ).ToLower() ;
						// Add throws on a repeated path, which ends the report with the error
						// shown by FinishedFileScan's completion handler, so the query must return
						// each path only once.
						auditLog.Add( fullPath, UsefulFunctions.LongToUnixEpoch( unixTime ) ) ;
						lock( m_currentStatus )
						{
							m_currentStatus = "Mapping " + fullPath ;
						}
					}

					sql1 = new SQLiteCommand( "Select fileSize, owner, lastAccess, lastMod, filePath from FileScan", conn ) ;
					reader = sql1.ExecuteReader() ;

					string oldFiles = Path.Combine( Environment.GetFolderPath( Environment.SpecialFolder.Desktop ), "OldFiles.csv" ) ;
					int count = 0 ;
					// If OldFiles.csv exists and can't be deleted, the code tries OldFiles0.csv,
					// OldFiles1.csv and so on until a name is free or its file can be deleted.
					while( File.Exists( oldFiles ) )
					{
						try
						{
							File.Delete( oldFiles ) ;
							break ;
						}
						catch( Exception e )
						{
							oldFiles = Path.Combine( Environment.GetFolderPath( Environment.SpecialFolder.Desktop ), string.Format( "OldFiles{0}.csv", count++ )) ;
						}
					}

					using( TextWriter writer = new StreamWriter( oldFiles ) )
					{
						// Too-long folders are written first so the reader sees which parts of the
						// drives were not searched.
						foreach( string folder in m_foldersToLong )
						{
							writer.WriteLine( "Ignored folder: " + folder ) ;
						}

						while( reader.Read() )
						{
							long sizeInByte = Convert.ToInt64( reader[ 0 ] ) ;
							String owner = Convert.ToString( reader[ 1 ] ).ToLower() ;
							DateTime lastAccess = Convert.ToDateTime( reader[ 2 ] ) ;
							DateTime lastMod = Convert.ToDateTime( reader[ 3 ] ) ;
							String fullPath = Convert.ToString( reader[ 4 ] ).ToLower() ;

							// File not old enough
							if( lastMod > m_dtUsedSince )
							{
								lock( m_currentStatus )
								{
									m_currentStatus = "Skipping: " + fullPath ;
								}
								continue ;
							}

							// Check FileSure audit log to see if the file was accessed
							if( auditLog.ContainsKey( fullPath ) )
							{
								// Only the presence of a path is tested: the audit log was
								// generated from the cutoff onward, so any entry counts as use
								// since then and its time is not compared.
								lock( m_currentStatus )
								{
									m_currentStatus = "Skipping: " + fullPath ;
								}
								continue ;
							}

							lock( m_currentStatus )
							{
								m_currentStatus = "Found old file: " + fullPath ;
							}

							// Owner and path are quoted so commas inside them stay in one field; a
							// 2048-byte file gives 2048,"owner",lastAccess,lastMod,"path", with
							// both dates in the default DateTime format.
							writer.WriteLine( string.Format( "{0},\"{1}\",{2},{3},\"{4}\"", sizeInByte, owner, lastAccess, lastMod, fullPath ) ) ;
						}
					}

					conn.Close() ;
				}
				finally
				{
					// Dispose runs even when a read throws, so the connection is closed on every
					// path out of this method.
					if( conn != null )
					{
						conn.Dispose() ;
					}
				}
			}
		}

		/// <summary>
		/// Turns the current inputs into filter lists, saves the text box filters to configuration,
		/// locks the inputs and starts the chain at the audit log query.
		/// </summary>
		private void bnStart_Click( object sender, EventArgs e )
		{
			using( RALRAREXLog.Log.InfoCall() )
			{
				m_dtUsedSince = dtLastUsed.Value ;
				m_lUnixTime = UsefulFunctions.DateTimeToUnixEpoch( m_dtUsedSince ) ;

				LastUsedConfiguration.IncludeFilters = tbIncludeFilters.Text ;
				LastUsedConfiguration.ExcludeFilters = tbExcludeFilters.Text ;

				m_fileFilters		= new List<FileRule>() ;
				m_folderFilters		= new List<FileRule>() ;
				m_foldersToLong		= new List<string>() ;
				// Each checked rule goes into the file list, the folder list or both, depending on
				// what it applies to.
				foreach( object o in clbIncludeFilters.CheckedItems )
				{
					FileRule filter = (FileRule)o ;
					if( filter.AppliesToFiles )
					{
						m_fileFilters.Add( filter ) ;
					}
					if( filter.AppliesToFolders )
					{
						m_folderFilters.Add( filter ) ;
					}
				}

				m_folderExcludeFilters			= new List<FileRule>() ;

				List<RuleFilter> folderExcludeRuleFilter = new List<RuleFilter>() ;
				foreach( object o in clbIgnoreFolders.CheckedItems )
				{
					string folderPattern = o as string ;
					// Each checked ignore pattern becomes an exclude filter; the catch-all include
					// added after them lets every other folder through.
					RuleFilter rf = new RuleFilter( folderPattern, false ) ;
					folderExcludeRuleFilter.Add( rf ) ;
				}
				RuleFilter rfIncludeAllFolders = new RuleFilter( "*", true ) ;
				folderExcludeRuleFilter.Add( rfIncludeAllFolders ) ;

				FileRule ExcludeFilterFolders = new FileRule( "ExcludeFolder" ) ;
				ExcludeFilterFolders.RuleFilters = folderExcludeRuleFilter ;

				m_folderExcludeFilters.Add( ExcludeFilterFolders ) ;

				List<RuleFilter> lrf = new List<RuleFilter>() ;
				// The text box contents go in as one include filter and one exclude filter under a
				// Custom rule, which is added only when at least one box has text.
				if( !String.IsNullOrEmpty( tbIncludeFilters.Text ) )
				{
					lrf.Add( new RuleFilter( tbIncludeFilters.Text, true ) ) ;
				}
				if( !String.IsNullOrEmpty( tbExcludeFilters.Text ) )
				{
					lrf.Add( new RuleFilter( tbExcludeFilters.Text, false ) ) ;
				}
				if( lrf.Count > 0 )
				{
					FileRule UIfilter = new FileRule( "Custom" ) ;
					UIfilter.RuleFilters = lrf ;
					m_fileFilters.Add( UIfilter ) ;
				}

				// Inputs stay locked until EnableInputs runs at the end of the run or after a
				// failed audit log query.
				lblCurrentStatus.Visible = true ;
				bnStart.Enabled = false ;
				clbIncludeFilters.Enabled = false ;
				tbIncludeFilters.Enabled = false ;
				tbExcludeFilters.Enabled = false ;
				dtLastUsed.Enabled = false ;
				clbIgnoreFolders.Enabled = false ;

				StartFileSureQuery() ;
			}
		}

		/// <summary>
		/// Polls both threads: once both have ended it starts the report; until then it shows the
		/// latest status, passed with 70 to EllispeInTheMiddle.
		/// </summary>
		private void tm_updateCurrentFile_Tick( object sender, EventArgs e )
		{
			if( m_iFileSure == null )
			{
				lblCurrentStatus.Text = "" ;
				return ;
			}

			if( ( m_tFindFiles.IsAlive == false ) && ( m_tProcessFiles.IsAlive == false ) )
			{
				FinishedFileScan() ;
				return ;
			}

			string name ;
			lock( m_currentStatus )
			{
				name = m_currentStatus ;
			}
			lblCurrentStatus.Text = UsefulFunctions.EllispeInTheMiddle( name, 70 ) ;
		}

		/// <summary>
		/// Signals both threads to stop, then pumps messages until each has ended before closing,
		/// so the window stays responsive while they finish their current file or batch.
		/// </summary>
		private void bnClose_Click( object sender, EventArgs e )
		{
			using( RALRAREXLog.Log.InfoCall() )
			{
				tm_updateCurrentFile.Stop() ;
				tm_updateCurrentFile.Enabled = false ;
				if( m_tFindFiles != null )
				{
					m_tFindFiles.Stop() ;
				}
				if( m_tProcessFiles != null )
				{
					m_tProcessFiles.Stop() ;
				}
				if( m_tFindFiles != null )
				{
					while( m_tFindFiles.IsAlive )
					{
						Application.DoEvents() ;
					}
				}
				if( m_tProcessFiles != null )
				{
					while( m_tProcessFiles.IsAlive )
					{
						Application.DoEvents() ;
					}
				}

				Close() ;
			}
		}

		/// <summary>
		/// Enters the chain at the audit log step; its completion continues into the file scan as a
		/// Start click does, but with whatever filters and cutoff the fields already hold and
		/// without locking the inputs.
		/// </summary>
		private void bnQueryFileSure_Click( object sender, EventArgs e )
		{
			using( RALRAREXLog.Log.InfoCall() )
			{
				QueyFileSureForAuditLog() ;
			}
		}



		/// <summary>
		/// Index of the item the tooltip was last built for, and -1 before any tooltip has been
		/// built.
		/// </summary>
		private int ttIndex = -1;


		/// <summary>
		/// Handle mouse hover on list box item
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void clbIncludeFilters_MouseHover( object sender, EventArgs e )
		{
			ShowClbToolTip() ;
		}

		/// <summary>
		/// Display tooltip if the mouse roams over a new item in the check box list
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void clbIncludeFilters_MouseMove( object sender, System.Windows.Forms.MouseEventArgs e )
		{
			// The tooltip is rebuilt only when the pointer crosses onto a different item or off
			// the items, not on every move within one item.
			if( ttIndex != clbIncludeFilters.IndexFromPoint( e.Location ) )
			{
				ShowClbToolTip() ;
			}
		}

		/// <summary>
		/// Show the tooltip for a move over an item in hte check box list
		/// </summary>
		private void ShowClbToolTip()
		{
			// IndexFromPoint returns a negative value when the pointer is over no item, and then
			// no tooltip is shown.
			ttIndex = clbIncludeFilters.IndexFromPoint( clbIncludeFilters.PointToClient( Control.MousePosition ) ) ;
			if( ttIndex < 0 )
			{
				return ;
			}

			// Every item in this list is a FileRule, as Form1_Load adds them.
			FileRule rule = (FileRule)clbIncludeFilters.Items[ ttIndex ] ;

			// Build list of includes and excludes
			List<string> includes = new List<string>() ;
			List<string> excludes = new List<string>() ;
			foreach( RuleFilter filter in rule.RuleFilters )
			{
				if( filter.IsInclude )
				{
					includes.Add( filter.Filter ) ;
				}
				else
				{
					excludes.Add( filter.Filter ) ;
				}
			}

			// build text to display
			string toolTipText = "Include:\n" ;
			// A rule with include *.doc and exclude *.tmp gives an Include line, an indented
			// *.doc, an Exclulde line and an indented *.tmp; the exclude section is left out when
			// the rule has no excludes.
			foreach( string include in includes )
			{
				toolTipText += string.Format( "    {0}\n", include ) ;
			}
			if( excludes.Count > 0 )
			{
				toolTipText += "Exclulde:\n" ;
				foreach( string exclude in excludes)
				{
					toolTipText += string.Format( "    {0}\n", exclude ) ;
				}
			}

			UltraToolTipInfo tti = new UltraToolTipInfo( toolTipText, Infragistics.Win.ToolTipImage.Info, rule.RuleName, Infragistics.Win.DefaultableBoolean.True ) ;
			tti.Appearance.BackColor = Color.White ;
			tti.Appearance.BackColor2 = Color.Cornsilk ;
			tti.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalBump ;
			tti.Appearance.ForeColor = Color.Black ;
			uttmTooltips.AutoPopDelay = 0 ;
			uttmTooltips.SetUltraToolTip( clbIncludeFilters, tti ) ;
			uttmTooltips.ShowToolTip( clbIncludeFilters ) ;
		}

		/// <summary>
		/// Update display to show building report is still in progress
		/// </summary>
		private void tm_buildingReport_Tick( object sender, EventArgs e )
		{
			// Reads the status under the same lock the worker threads use when writing it.
			lock( m_currentStatus )
			{
				lblCurrentStatus.Text = UsefulFunctions.EllispeInTheMiddle( m_currentStatus, 70 ) ;
			}
		}
	}
}
