/*
 * Fills both channel lists with 0 to 31 and selects the first item of every combo box. It then
 * hands this window to ArincFunctions.mainForm. Each button passes the number in numDevice to one
 * ArincFunctions call: Open to Init, Start to Activate, Stop to Terminate and Close to Close.
 */
using System;
using System.Windows.Forms;

namespace ArincCsApp
{
    public partial class Form1 : Form
    {
        public Form1()
        {
            InitializeComponent();
            for (int channel = 0; channel < 32; channel++)
            {
                cbTxChannel.Items.Add(channel);
                cbRxChannel.Items.Add(channel);
            }
            // Index 0 gives every list a valid selection before the first click: channel 0, High
            // speed, Odd Tx parity and Rx parity check On.
            foreach (ComboBox box in new[] { cbTxChannel, cbRxChannel, cbTxBusSpeed, cbRxBusSpeed, cbTxParity, cbRxParity })
                box.SelectedIndex = 0;
            ArincFunctions.mainForm = this;
        }

        private short DeviceNumber
        {
            // numDevice keeps the NumericUpDown defaults of 0 to 100 and whole steps, so the cast
            // to short never loses anything.
            get { return (short)numDevice.Value; }
        }

        private void btnOpen_Click(object sender, EventArgs e)
        {
            ArincFunctions.Init(DeviceNumber);
        }

        private void btnStart_Click(object sender, EventArgs e)
        {
            ArincFunctions.Activate(DeviceNumber);
        }

        private void btnStop_Click(object sender, EventArgs e)
        {
            ArincFunctions.Terminate(DeviceNumber);
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            ArincFunctions.Close(DeviceNumber);
        }

        // A running receive thread would keep the program alive, so the session is closed with the window.
        private void Form1_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (ArincFunctions.sessionOpened)
                ArincFunctions.Close(DeviceNumber);
        }
    }
}
