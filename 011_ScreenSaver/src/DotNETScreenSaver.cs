using System;
using System.Windows.Forms;

namespace ScreenSaver
{
   public class DotNETScreenSaver
   {
      [STAThread]
      private static void Main(string[] args)
      {
         // "/c" may carry a suffix such as "/c:1234", so only its first two characters are
         // compared.
         if (args.Length > 0)
         {
            // Configuration mode
            if (args[0].ToLower().Trim().Substring(0, 2) == "/c")
            {
               MessageBox.Show("This Screen Saver has no options you can set.", ".NET Screen Saver", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
            // Show screen saver
            else
               if (args[0].ToLower() == "/s")
               {
                  // Application.Run blocks until its form closes, so each monitor's form appears
                  // only after the previous one has closed.
                  for (int s = Screen.AllScreens.GetLowerBound(0); s <= Screen.AllScreens.GetUpperBound(0); s++)
                  {
                     Application.Run(new ScreenSaverForm(s));
                  }
               }
         }
         else
         {
            // Just show the saver.
            for (int s = Screen.AllScreens.GetLowerBound(0); s <= Screen.AllScreens.GetUpperBound(0); s++)
            {
               // With no arguments the saver runs as if "/s" had been given.
               Application.Run(new ScreenSaverForm(s));
            }
         }
      }
   }
}
