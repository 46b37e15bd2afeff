using System;
using System.Windows.Forms;

namespace Autodown
{
    static class Program
    {
        /// <summary>The program is the punch monitor window.</summary>
        [STAThread]
        static void Main()
        {
            try
            {
                Application.Run(new frmPunchDetails());
            }
            catch (ObjectDisposedException)
            {
                // The first start ends in the window's Load (Application.Exit once the Database
                // Configuration is written); Mono then goes on to show the closed window.
            }
        }
    }
}
