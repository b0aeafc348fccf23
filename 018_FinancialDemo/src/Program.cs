/*
 * Entry point that runs frmFinancialDemo as the main window until it closes.
 */
using System;
using System.Windows.Forms;

namespace FinancialDemo
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.Run(new frmFinancialDemo());
        }
    }
}
