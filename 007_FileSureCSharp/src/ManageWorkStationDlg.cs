/*
 * Lets the user edit the list of managed workstations held in the settings, capped at the endpoint
 * limit passed in. The list box is the working copy, and m_originalMachines keeps the list as
 * loaded. OK compares the two to tell the service which machines to drop and which to add, then
 * saves the new list. Cancel discards every edit.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using FileSureCommon;
using FileSureInterface;
using Utility;

namespace FileSureCSharp
{
    /// <summary>
    /// The workstations this console manages, up to the licence's endpoint limit. OK tells the service
    /// which to start and stop managing and keeps the list in the settings (GetManagedMachines).
    /// </summary>
    public partial class ManageWorkStationDlg : Form
    {
        private IFileSureService m_iFileSureService;
        private int m_endpointLimit;
        /// <summary>
        /// A snapshot taken from the settings at construction. Only bnOK_Click reads it.
        /// </summary>
        private List<string> m_originalMachines;

        public ManageWorkStationDlg(IFileSureService iFileSureService, int endpointLimit)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_iFileSureService = iFileSureService;
                m_endpointLimit = endpointLimit;
                InitializeComponent();
                m_originalMachines = FileSureConfiguration.GetManagedMachines();
                foreach (string machine in m_originalMachines)
                    lbMachines.Items.Add(machine);
                HandleGreyItems();
            }
        }

        private List<string> Machines
        {
            // Returns a fresh copy of the list box items on each read.
            get { return lbMachines.Items.Cast<string>().ToList(); }
        }

        private void HandleGreyItems()
        {
            string machine = tbMachine.Text.Trim();
            // The known check ignores case, so "pc1" cannot be added while "PC1" is listed. With a
            // limit of 5 and 5 machines listed, Add stays disabled.
            bool bKnown = Machines.Any(m => string.Equals(m, machine, StringComparison.OrdinalIgnoreCase));
            bnAdd.Enabled = machine.Length > 0 && !bKnown && lbMachines.Items.Count < m_endpointLimit;
            bnRemove.Enabled = lbMachines.SelectedItem != null;
            lbLimit.Text = string.Format("{0} of {1} workstations managed.", lbMachines.Items.Count, m_endpointLimit);
        }

        private void tbMachine_TextChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void lbMachines_SelectedIndexChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void bnAdd_Click(object sender, EventArgs e)
        {
            lbMachines.Items.Add(tbMachine.Text.Trim());
            tbMachine.Text = "";
            HandleGreyItems();
        }

        private void bnRemove_Click(object sender, EventArgs e)
        {
            if (lbMachines.SelectedItem != null)
                lbMachines.Items.Remove(lbMachines.SelectedItem);
            HandleGreyItems();
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                List<string> machines = Machines;
                // Names are matched ignoring case. Removing "PC1" and adding "pc1" sends no
                // service call, and only the saved list changes its spelling. Removals are sent
                // before additions.
                foreach (string machine in m_originalMachines)
                    if (!machines.Contains(machine, StringComparer.OrdinalIgnoreCase))
                        m_iFileSureService.RemoveManagedMachine(machine);
                foreach (string machine in machines)
                    if (!m_originalMachines.Contains(machine, StringComparer.OrdinalIgnoreCase))
                        m_iFileSureService.AddManagedMachine(machine);
                FileSureConfiguration.SetManagedMachines(machines);
                // bnOK has no DialogResult of its own, so it is set here.
                DialogResult = DialogResult.OK;
                Close();
            }
        }
    }
}
