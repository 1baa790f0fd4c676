namespace ArincCsApp
{
    partial class Form1
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.numDevice = new System.Windows.Forms.NumericUpDown();
            this.tbFwVersion = new System.Windows.Forms.TextBox();
            this.btnOpen = new System.Windows.Forms.Button();
            this.btnStart = new System.Windows.Forms.Button();
            this.btnStop = new System.Windows.Forms.Button();
            this.btnClose = new System.Windows.Forms.Button();
            this.lblDevice = new System.Windows.Forms.Label();
            this.lblFwVersion = new System.Windows.Forms.Label();
            this.lblTxChannel = new System.Windows.Forms.Label();
            this.lblRxChannel = new System.Windows.Forms.Label();
            this.lblTxBusSpeed = new System.Windows.Forms.Label();
            this.lblRxBusSpeed = new System.Windows.Forms.Label();
            this.lblTxParity = new System.Windows.Forms.Label();
            this.lblRxParity = new System.Windows.Forms.Label();
            this.lblTransmitMsgRate = new System.Windows.Forms.Label();
            this.lblTransmitMessage = new System.Windows.Forms.Label();
            this.cbTxChannel = new System.Windows.Forms.ComboBox();
            this.cbRxChannel = new System.Windows.Forms.ComboBox();
            this.cbTxBusSpeed = new System.Windows.Forms.ComboBox();
            this.cbRxBusSpeed = new System.Windows.Forms.ComboBox();
            this.cbTxParity = new System.Windows.Forms.ComboBox();
            this.cbRxParity = new System.Windows.Forms.ComboBox();
            this.numTransmitMsgRate = new System.Windows.Forms.NumericUpDown();
            this.numTransmitMessage = new System.Windows.Forms.NumericUpDown();
            this.wrapIntBus = new System.Windows.Forms.RadioButton();
            this.wrapExtBus = new System.Windows.Forms.RadioButton();
            this.monitorOnly = new System.Windows.Forms.RadioButton();
            this.cbLogMessages = new System.Windows.Forms.CheckBox();
            this.tbOutput = new System.Windows.Forms.TextBox();
            ((System.ComponentModel.ISupportInitialize)(this.numDevice)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numTransmitMsgRate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numTransmitMessage)).BeginInit();
            this.SuspendLayout();
            //
            // numDevice
            //
            this.numDevice.Location = new System.Drawing.Point(100, 12);
            this.numDevice.Size = new System.Drawing.Size(80, 20);
            //
            // tbFwVersion
            //
            this.tbFwVersion.Location = new System.Drawing.Point(300, 12);
            this.tbFwVersion.Size = new System.Drawing.Size(80, 20);
            this.tbFwVersion.ReadOnly = true;
            //
            // btnOpen
            //
            this.btnOpen.Location = new System.Drawing.Point(12, 45);
            this.btnOpen.Size = new System.Drawing.Size(80, 25);
            this.btnOpen.Text = "Open";
            this.btnOpen.Click += new System.EventHandler(this.btnOpen_Click);
            //
            // btnStart
            //
            this.btnStart.Location = new System.Drawing.Point(100, 45);
            this.btnStart.Size = new System.Drawing.Size(80, 25);
            this.btnStart.Text = "Start";
            this.btnStart.Click += new System.EventHandler(this.btnStart_Click);
            //
            // btnStop
            //
            this.btnStop.Location = new System.Drawing.Point(188, 45);
            this.btnStop.Size = new System.Drawing.Size(80, 25);
            this.btnStop.Text = "Stop";
            this.btnStop.Click += new System.EventHandler(this.btnStop_Click);
            //
            // btnClose
            //
            this.btnClose.Location = new System.Drawing.Point(276, 45);
            this.btnClose.Size = new System.Drawing.Size(80, 25);
            this.btnClose.Text = "Close";
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            //
            // lblDevice
            //
            this.lblDevice.Location = new System.Drawing.Point(12, 15);
            this.lblDevice.AutoSize = true;
            this.lblDevice.Text = "Device";
            //
            // lblFwVersion
            //
            this.lblFwVersion.Location = new System.Drawing.Point(200, 15);
            this.lblFwVersion.AutoSize = true;
            this.lblFwVersion.Text = "Firmware";
            //
            // lblTxChannel
            //
            this.lblTxChannel.Location = new System.Drawing.Point(12, 85);
            this.lblTxChannel.AutoSize = true;
            this.lblTxChannel.Text = "Tx channel";
            //
            // lblRxChannel
            //
            this.lblRxChannel.Location = new System.Drawing.Point(200, 85);
            this.lblRxChannel.AutoSize = true;
            this.lblRxChannel.Text = "Rx channel";
            //
            // lblTxBusSpeed
            //
            this.lblTxBusSpeed.Location = new System.Drawing.Point(12, 115);
            this.lblTxBusSpeed.AutoSize = true;
            this.lblTxBusSpeed.Text = "Tx speed";
            //
            // lblRxBusSpeed
            //
            this.lblRxBusSpeed.Location = new System.Drawing.Point(200, 115);
            this.lblRxBusSpeed.AutoSize = true;
            this.lblRxBusSpeed.Text = "Rx speed";
            //
            // lblTxParity
            //
            this.lblTxParity.Location = new System.Drawing.Point(12, 145);
            this.lblTxParity.AutoSize = true;
            this.lblTxParity.Text = "Tx parity";
            //
            // lblRxParity
            //
            this.lblRxParity.Location = new System.Drawing.Point(200, 145);
            this.lblRxParity.AutoSize = true;
            this.lblRxParity.Text = "Rx parity check";
            //
            // lblTransmitMsgRate
            //
            this.lblTransmitMsgRate.Location = new System.Drawing.Point(12, 175);
            this.lblTransmitMsgRate.AutoSize = true;
            this.lblTransmitMsgRate.Text = "Rate (ms)";
            //
            // lblTransmitMessage
            //
            this.lblTransmitMessage.Location = new System.Drawing.Point(200, 175);
            this.lblTransmitMessage.AutoSize = true;
            this.lblTransmitMessage.Text = "Word (hex)";
            //
            // cbTxChannel
            //
            this.cbTxChannel.Location = new System.Drawing.Point(100, 82);
            this.cbTxChannel.Size = new System.Drawing.Size(80, 21);
            this.cbTxChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            //
            // cbRxChannel
            //
            this.cbRxChannel.Location = new System.Drawing.Point(300, 82);
            this.cbRxChannel.Size = new System.Drawing.Size(80, 21);
            this.cbRxChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            //
            // cbTxBusSpeed
            //
            this.cbTxBusSpeed.Location = new System.Drawing.Point(100, 112);
            this.cbTxBusSpeed.Size = new System.Drawing.Size(80, 21);
            this.cbTxBusSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbTxBusSpeed.Items.AddRange(new object[] { "High", "Low" });
            //
            // cbRxBusSpeed
            //
            this.cbRxBusSpeed.Location = new System.Drawing.Point(300, 112);
            this.cbRxBusSpeed.Size = new System.Drawing.Size(80, 21);
            this.cbRxBusSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbRxBusSpeed.Items.AddRange(new object[] { "High", "Low" });
            //
            // cbTxParity
            //
            this.cbTxParity.Location = new System.Drawing.Point(100, 142);
            this.cbTxParity.Size = new System.Drawing.Size(80, 21);
            this.cbTxParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbTxParity.Items.AddRange(new object[] { "Odd", "Even", "None" });
            //
            // cbRxParity
            //
            this.cbRxParity.Location = new System.Drawing.Point(300, 142);
            this.cbRxParity.Size = new System.Drawing.Size(80, 21);
            this.cbRxParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbRxParity.Items.AddRange(new object[] { "On", "Off" });
            //
            // numTransmitMsgRate
            //
            this.numTransmitMsgRate.Location = new System.Drawing.Point(100, 172);
            this.numTransmitMsgRate.Size = new System.Drawing.Size(80, 20);
            this.numTransmitMsgRate.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            this.numTransmitMsgRate.Value = new decimal(new int[] { 100, 0, 0, 0 });
            //
            // numTransmitMessage
            //
            this.numTransmitMessage.Location = new System.Drawing.Point(300, 172);
            this.numTransmitMessage.Size = new System.Drawing.Size(80, 20);
            this.numTransmitMessage.Hexadecimal = true;
            this.numTransmitMessage.Maximum = new decimal(new int[] { -1, 0, 0, 0 });
            //
            // wrapIntBus
            //
            this.wrapIntBus.Location = new System.Drawing.Point(12, 205);
            this.wrapIntBus.AutoSize = true;
            this.wrapIntBus.Text = "Wrap internal bus";
            this.wrapIntBus.Checked = true;
            //
            // wrapExtBus
            //
            this.wrapExtBus.Location = new System.Drawing.Point(150, 205);
            this.wrapExtBus.AutoSize = true;
            this.wrapExtBus.Text = "Wrap external bus";
            //
            // monitorOnly
            //
            this.monitorOnly.Location = new System.Drawing.Point(288, 205);
            this.monitorOnly.AutoSize = true;
            this.monitorOnly.Text = "Monitor only";
            //
            // cbLogMessages
            //
            this.cbLogMessages.Location = new System.Drawing.Point(12, 235);
            this.cbLogMessages.AutoSize = true;
            this.cbLogMessages.Text = "Log messages";
            //
            // tbOutput
            //
            this.tbOutput.Location = new System.Drawing.Point(12, 265);
            this.tbOutput.Size = new System.Drawing.Size(600, 200);
            this.tbOutput.Multiline = true;
            this.tbOutput.ReadOnly = true;
            this.tbOutput.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            //
            // Form1
            //
            this.ClientSize = new System.Drawing.Size(624, 477);
            this.Controls.Add(this.numDevice);
            this.Controls.Add(this.tbFwVersion);
            this.Controls.Add(this.btnOpen);
            this.Controls.Add(this.btnStart);
            this.Controls.Add(this.btnStop);
            this.Controls.Add(this.btnClose);
            this.Controls.Add(this.lblDevice);
            this.Controls.Add(this.lblFwVersion);
            this.Controls.Add(this.lblTxChannel);
            this.Controls.Add(this.lblRxChannel);
            this.Controls.Add(this.lblTxBusSpeed);
            this.Controls.Add(this.lblRxBusSpeed);
            this.Controls.Add(this.lblTxParity);
            this.Controls.Add(this.lblRxParity);
            this.Controls.Add(this.lblTransmitMsgRate);
            this.Controls.Add(this.lblTransmitMessage);
            this.Controls.Add(this.cbTxChannel);
            this.Controls.Add(this.cbRxChannel);
            this.Controls.Add(this.cbTxBusSpeed);
            this.Controls.Add(this.cbRxBusSpeed);
            this.Controls.Add(this.cbTxParity);
            this.Controls.Add(this.cbRxParity);
            this.Controls.Add(this.numTransmitMsgRate);
            this.Controls.Add(this.numTransmitMessage);
            this.Controls.Add(this.wrapIntBus);
            this.Controls.Add(this.wrapExtBus);
            this.Controls.Add(this.monitorOnly);
            this.Controls.Add(this.cbLogMessages);
            this.Controls.Add(this.tbOutput);
            this.Text = "ArincCsApp";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Form1_FormClosing);
            ((System.ComponentModel.ISupportInitialize)(this.numDevice)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numTransmitMsgRate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numTransmitMessage)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        public System.Windows.Forms.NumericUpDown numDevice;
        public System.Windows.Forms.TextBox tbFwVersion;
        public System.Windows.Forms.Button btnOpen;
        public System.Windows.Forms.Button btnStart;
        public System.Windows.Forms.Button btnStop;
        public System.Windows.Forms.Button btnClose;
        public System.Windows.Forms.Label lblDevice;
        public System.Windows.Forms.Label lblFwVersion;
        public System.Windows.Forms.Label lblTxChannel;
        public System.Windows.Forms.Label lblRxChannel;
        public System.Windows.Forms.Label lblTxBusSpeed;
        public System.Windows.Forms.Label lblRxBusSpeed;
        public System.Windows.Forms.Label lblTxParity;
        public System.Windows.Forms.Label lblRxParity;
        public System.Windows.Forms.Label lblTransmitMsgRate;
        public System.Windows.Forms.Label lblTransmitMessage;
        public System.Windows.Forms.ComboBox cbTxChannel;
        public System.Windows.Forms.ComboBox cbRxChannel;
        public System.Windows.Forms.ComboBox cbTxBusSpeed;
        public System.Windows.Forms.ComboBox cbRxBusSpeed;
        public System.Windows.Forms.ComboBox cbTxParity;
        public System.Windows.Forms.ComboBox cbRxParity;
        public System.Windows.Forms.NumericUpDown numTransmitMsgRate;
        public System.Windows.Forms.NumericUpDown numTransmitMessage;
        public System.Windows.Forms.RadioButton wrapIntBus;
        public System.Windows.Forms.RadioButton wrapExtBus;
        public System.Windows.Forms.RadioButton monitorOnly;
        public System.Windows.Forms.CheckBox cbLogMessages;
        public System.Windows.Forms.TextBox tbOutput;
    }
}
