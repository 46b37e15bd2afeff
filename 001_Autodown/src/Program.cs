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
            Application.Run(new frmPunchDetails());
        }
    }
}
