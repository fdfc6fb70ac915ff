/*
 * Shows a small topmost dialog while the menu controller's automatic backup runs synchronously
 * inside Load, then closes the form once that call returns.
 */
using System;
using System.Windows.Forms;

namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
{
    public partial class AutoBackupForm
    {
        public AutoBackupForm()
        {
            Load += new System.EventHandler(AutoBackupForm_Load);
            InitializeComponent();
        }

        private void AutoBackupForm_Load(object sender, System.EventArgs e)
        {
            // Made visible first so the message appears before the blocking backup starts.
            Visible = true;

            Solratra.Zalvaria.Jigyosyo.Controller.Menu.MenuController objCon = new Solratra.Zalvaria.Jigyosyo.Controller.Menu.MenuController();
            objCon.AutoBackup();
            Close();
        }
    }
}
