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
                  // Every monitor's form is shown first, then the message loop runs on the first
                  // monitor's form so all monitors are covered together.
                  for (int s = Screen.AllScreens.GetLowerBound(0) + 1; s <= Screen.AllScreens.GetUpperBound(0); s++)
                  {
                     new ScreenSaverForm(s).Show();
                  }
                  Application.Run(new ScreenSaverForm(Screen.AllScreens.GetLowerBound(0)));
               }
         }
         else
         {
            // Just show the saver.
            for (int s = Screen.AllScreens.GetLowerBound(0) + 1; s <= Screen.AllScreens.GetUpperBound(0); s++)
            {
               // With no arguments the saver runs as if "/s" had been given.
               new ScreenSaverForm(s).Show();
            }
            Application.Run(new ScreenSaverForm(Screen.AllScreens.GetLowerBound(0)));
         }
      }
   }
}
