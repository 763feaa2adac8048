/*
 * A Windows Forms dialog that drives a two-channel SSI card, SSI0 and SSI1, through the static
 * calls on S1417S04_X64_DLL. On load it opens the device, seeds defaults into the controls, sends
 * a packed configuration word, zeroes both channel values and shows the card count and serial
 * number. Each configuration control handler copies its control into one of the m_ fields and
 * calls SetConfiguration, which repacks all eight fields and sends the whole word, so the fields
 * must keep mirroring the controls. The read buttons fetch one channel value, and the write
 * buttons parse, mask and store one. A nonzero return code from any device call goes to ShowError.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;


namespace S1417S04_x64_Example
{
	/// <summary>
	/// Summary description for S1417S04.
	/// </summary>
    public class S1417S04 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Card index passed to every per-card call, so only the first card is addressed.
		/// </summary>
		private const byte CARDNUMBER = 0;
		private System.Windows.Forms.Button buttonCancel;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.TextBox textBoxPositionSSI0;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.NumericUpDown numericUpDownMonofloptimeSSI0;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.ComboBox comboBoxResolutionSSI0;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.CheckBox checkBoxGraySSI0;
		private System.Windows.Forms.CheckBox checkBoxMultipleReadSSI0;
		private System.Windows.Forms.Button buttonWriteSSI0;
		private System.Windows.Forms.Button buttonReadSSI0;
		private System.Windows.Forms.Label label5;
		private System.Windows.Forms.GroupBox groupBox2;
		private System.Windows.Forms.Label label6;
		private System.Windows.Forms.NumericUpDown numericUpDownMonofloptimeSSI1;
		private System.Windows.Forms.Label label7;
		private System.Windows.Forms.Label label8;
		private System.Windows.Forms.ComboBox comboBoxResolutionSSI1;
		private System.Windows.Forms.Label label9;
		private System.Windows.Forms.CheckBox checkBoxGraySSI1;
		private System.Windows.Forms.CheckBox checkBoxMultipleReadSSI1;
		private System.Windows.Forms.Button buttonWriteSSI1;
		private System.Windows.Forms.Button buttonReadSSI1;
		private System.Windows.Forms.TextBox textBoxPositionSSI1;
		private System.Windows.Forms.Label label10;
		private uint m_PositionSSI1;
		private GroupBox groupBox3;
		private TextBox textBoxSerialNumber;
		private TextBox textBoxNrCards;
		private Label label12;
		private Label label11;
		/// <summary>
		/// Configuration fields packed by SetConfiguration: the flags hold 0 or 1, the monoflop
		/// times 1 to 63 from the spin boxes, and the resolutions 1 to 32 from combo index plus
		/// one.
		/// </summary>
		private byte m_SSI1Gray;
 		private byte m_SSI1MultipleRead;
		private byte m_SSI1Resolution;
		private byte m_SSI1MonoflopTime;
		private uint m_PositionSSI0;
		private byte m_SSI0Gray; 
		private byte m_SSI0MultipleRead;
		private byte m_SSI0Resolution;
		private byte m_SSI0MonoflopTime;
		private string m_String;

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
            // components stays null unless something assigns it, so only the base form disposal
            // runs in that case.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);

		}

		#region Vom Windows Form-Designer generierter Code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private  void InitializeComponent()
		{
		    this.buttonCancel = new System.Windows.Forms.Button();
		    this.groupBox1 = new System.Windows.Forms.GroupBox();
		    this.label5 = new System.Windows.Forms.Label();
		    this.numericUpDownMonofloptimeSSI0 = new System.Windows.Forms.NumericUpDown();
		    this.label4 = new System.Windows.Forms.Label();
		    this.label3 = new System.Windows.Forms.Label();
		    this.comboBoxResolutionSSI0 = new System.Windows.Forms.ComboBox();
		    this.label2 = new System.Windows.Forms.Label();
		    this.checkBoxGraySSI0 = new System.Windows.Forms.CheckBox();
		    this.checkBoxMultipleReadSSI0 = new System.Windows.Forms.CheckBox();
		    this.buttonWriteSSI0 = new System.Windows.Forms.Button();
		    this.buttonReadSSI0 = new System.Windows.Forms.Button();
		    this.textBoxPositionSSI0 = new System.Windows.Forms.TextBox();
		    this.label1 = new System.Windows.Forms.Label();
		    this.groupBox2 = new System.Windows.Forms.GroupBox();
		    this.label6 = new System.Windows.Forms.Label();
		    this.numericUpDownMonofloptimeSSI1 = new System.Windows.Forms.NumericUpDown();
		    this.label7 = new System.Windows.Forms.Label();
		    this.label8 = new System.Windows.Forms.Label();
		    this.comboBoxResolutionSSI1 = new System.Windows.Forms.ComboBox();
		    this.label9 = new System.Windows.Forms.Label();
		    this.checkBoxGraySSI1 = new System.Windows.Forms.CheckBox();
		    this.checkBoxMultipleReadSSI1 = new System.Windows.Forms.CheckBox();
		    this.buttonWriteSSI1 = new System.Windows.Forms.Button();
		    this.buttonReadSSI1 = new System.Windows.Forms.Button();
		    this.textBoxPositionSSI1 = new System.Windows.Forms.TextBox();
		    this.label10 = new System.Windows.Forms.Label();
		    this.groupBox3 = new System.Windows.Forms.GroupBox();
		    this.textBoxSerialNumber = new System.Windows.Forms.TextBox();
		    this.textBoxNrCards = new System.Windows.Forms.TextBox();
		    this.label12 = new System.Windows.Forms.Label();
		    this.label11 = new System.Windows.Forms.Label();
		    this.groupBox1.SuspendLayout();
		    ((System.ComponentModel.ISupportInitialize)(this.numericUpDownMonofloptimeSSI0)).BeginInit();
		    this.groupBox2.SuspendLayout();
		    ((System.ComponentModel.ISupportInitialize)(this.numericUpDownMonofloptimeSSI1)).BeginInit();
		    this.groupBox3.SuspendLayout();
		    this.SuspendLayout();
		    // 
		    // buttonCancel
		    // 
		    this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
		    this.buttonCancel.Location = new System.Drawing.Point(11, 220);
		    this.buttonCancel.Name = "buttonCancel";
		    this.buttonCancel.Size = new System.Drawing.Size(566, 23);
		    this.buttonCancel.TabIndex = 0;
		    this.buttonCancel.Text = "Beenden";
		    this.buttonCancel.UseVisualStyleBackColor = true;
		    this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
		    // 
		    // groupBox1
		    // 
		    this.groupBox1.Controls.Add(this.label5);
		    this.groupBox1.Controls.Add(this.numericUpDownMonofloptimeSSI0);
		    this.groupBox1.Controls.Add(this.label4);
		    this.groupBox1.Controls.Add(this.label3);
		    this.groupBox1.Controls.Add(this.comboBoxResolutionSSI0);
		    this.groupBox1.Controls.Add(this.label2);
		    this.groupBox1.Controls.Add(this.checkBoxGraySSI0);
		    this.groupBox1.Controls.Add(this.checkBoxMultipleReadSSI0);
		    this.groupBox1.Controls.Add(this.buttonWriteSSI0);
		    this.groupBox1.Controls.Add(this.buttonReadSSI0);
		    this.groupBox1.Controls.Add(this.textBoxPositionSSI0);
		    this.groupBox1.Controls.Add(this.label1);
		    this.groupBox1.Location = new System.Drawing.Point(12, 12);
		    this.groupBox1.Name = "groupBox1";
		    this.groupBox1.Size = new System.Drawing.Size(280, 151);
		    this.groupBox1.TabIndex = 1;
		    this.groupBox1.TabStop = false;
		    this.groupBox1.Text = " SSI0 ";
		    // 
		    // label5
		    // 
		    this.label5.AutoSize = true;
		    this.label5.Location = new System.Drawing.Point(169, 120);
		    this.label5.Name = "label5";
		    this.label5.Size = new System.Drawing.Size(18, 13);
		    this.label5.TabIndex = 12;
		    this.label5.Text = "us";
		    // 
		    // numericUpDownMonofloptimeSSI0
		    // 
		    this.numericUpDownMonofloptimeSSI0.Location = new System.Drawing.Point(115, 118);
		    this.numericUpDownMonofloptimeSSI0.Maximum = new decimal(new int[] {
		    63,
		    0,
		    0,
		    0});
		    this.numericUpDownMonofloptimeSSI0.Minimum = new decimal(new int[] {
		    1,
		    0,
		    0,
		    0});
		    this.numericUpDownMonofloptimeSSI0.Name = "numericUpDownMonofloptimeSSI0";
		    this.numericUpDownMonofloptimeSSI0.Size = new System.Drawing.Size(48, 20);
		    this.numericUpDownMonofloptimeSSI0.TabIndex = 11;
		    this.numericUpDownMonofloptimeSSI0.Value = new decimal(new int[] {
		    1,
		    0,
		    0,
		    0});
		    this.numericUpDownMonofloptimeSSI0.ValueChanged += new System.EventHandler(this.numericUpDownMonofloptimeSSI0_ValueChanged);
		    // 
		    // label4
		    // 
		    this.label4.AutoSize = true;
		    this.label4.Location = new System.Drawing.Point(112, 101);
		    this.label4.Name = "label4";
		    this.label4.Size = new System.Drawing.Size(67, 13);
		    this.label4.TabIndex = 9;
		    this.label4.Text = "Monoflopzeit";
		    // 
		    // label3
		    // 
		    this.label3.AutoSize = true;
		    this.label3.Location = new System.Drawing.Point(66, 120);
		    this.label3.Name = "label3";
		    this.label3.Size = new System.Drawing.Size(19, 13);
		    this.label3.TabIndex = 8;
		    this.label3.Text = "Bit";
		    // 
		    // comboBoxResolutionSSI0
		    // 
		    this.comboBoxResolutionSSI0.FormattingEnabled = true;
		    this.comboBoxResolutionSSI0.Items.AddRange(new object[] {
		    "1",
		    "2",
		    "3",
		    "4",
		    "5",
		    "6",
		    "7",
		    "8",
		    "9",
		    "10",
		    "11",
		    "12",
		    "13",
		    "14",
		    "15",
		    "16",
		    "17",
		    "18",
		    "19",
		    "20",
		    "21",
		    "22",
		    "23",
		    "24",
		    "25",
		    "26",
		    "27",
		    "28",
		    "29",
		    "30",
		    "31",
		    "32"});
		    this.comboBoxResolutionSSI0.Location = new System.Drawing.Point(7, 117);
		    this.comboBoxResolutionSSI0.MaxDropDownItems = 15;
		    this.comboBoxResolutionSSI0.Name = "comboBoxResolutionSSI0";
		    this.comboBoxResolutionSSI0.Size = new System.Drawing.Size(53, 21);
		    this.comboBoxResolutionSSI0.TabIndex = 7;
		    this.comboBoxResolutionSSI0.SelectedIndexChanged += new System.EventHandler(this.comboBoxResolutionSSI0_SelectedIndexChanged);
		    // 
		    // label2
		    // 
		    this.label2.AutoSize = true;
		    this.label2.Location = new System.Drawing.Point(6, 101);
		    this.label2.Name = "label2";
		    this.label2.Size = new System.Drawing.Size(54, 13);
		    this.label2.TabIndex = 6;
		    this.label2.Text = "Auflösung";
		    // 
		    // checkBoxGraySSI0
		    // 
		    this.checkBoxGraySSI0.AutoSize = true;
		    this.checkBoxGraySSI0.Location = new System.Drawing.Point(9, 81);
		    this.checkBoxGraySSI0.Name = "checkBoxGraySSI0";
		    this.checkBoxGraySSI0.Size = new System.Drawing.Size(72, 17);
		    this.checkBoxGraySSI0.TabIndex = 5;
		    this.checkBoxGraySSI0.Text = "Graycode";
		    this.checkBoxGraySSI0.UseVisualStyleBackColor = true;
		    this.checkBoxGraySSI0.CheckedChanged += new System.EventHandler(this.checkBoxGraySSI0_CheckedChanged);
		    // 
		    // checkBoxMultipleReadSSI0
		    // 
		    this.checkBoxMultipleReadSSI0.AutoSize = true;
		    this.checkBoxMultipleReadSSI0.Location = new System.Drawing.Point(9, 58);
		    this.checkBoxMultipleReadSSI0.Name = "checkBoxMultipleReadSSI0";
		    this.checkBoxMultipleReadSSI0.Size = new System.Drawing.Size(119, 17);
		    this.checkBoxMultipleReadSSI0.TabIndex = 4;
		    this.checkBoxMultipleReadSSI0.Text = "Mehrfachauslesung";
		    this.checkBoxMultipleReadSSI0.UseVisualStyleBackColor = true;
		    this.checkBoxMultipleReadSSI0.CheckedChanged += new System.EventHandler(this.checkBoxMultipleReadSSI0_CheckedChanged);
		    // 
		    // buttonWriteSSI0
		    // 
		    this.buttonWriteSSI0.Location = new System.Drawing.Point(196, 32);
		    this.buttonWriteSSI0.Name = "buttonWriteSSI0";
		    this.buttonWriteSSI0.Size = new System.Drawing.Size(75, 23);
		    this.buttonWriteSSI0.TabIndex = 3;
		    this.buttonWriteSSI0.Text = "Schreiben";
		    this.buttonWriteSSI0.UseVisualStyleBackColor = true;
		    this.buttonWriteSSI0.Click += new System.EventHandler(this.buttonWriteSSI0_Click);
		    // 
		    // buttonReadSSI0
		    // 
		    this.buttonReadSSI0.Location = new System.Drawing.Point(115, 32);
		    this.buttonReadSSI0.Name = "buttonReadSSI0";
		    this.buttonReadSSI0.Size = new System.Drawing.Size(75, 23);
		    this.buttonReadSSI0.TabIndex = 2;
		    this.buttonReadSSI0.Text = "Lesen";
		    this.buttonReadSSI0.UseVisualStyleBackColor = true;
		    this.buttonReadSSI0.Click += new System.EventHandler(this.buttonReadSSI0_Click);
		    // 
		    // textBoxPositionSSI0
		    // 
		    this.textBoxPositionSSI0.Location = new System.Drawing.Point(9, 32);
		    this.textBoxPositionSSI0.Name = "textBoxPositionSSI0";
		    this.textBoxPositionSSI0.Size = new System.Drawing.Size(100, 20);
		    this.textBoxPositionSSI0.TabIndex = 1;
		    // 
		    // label1
		    // 
		    this.label1.AutoSize = true;
		    this.label1.Location = new System.Drawing.Point(6, 16);
		    this.label1.Name = "label1";
		    this.label1.Size = new System.Drawing.Size(44, 13);
		    this.label1.TabIndex = 0;
		    this.label1.Text = "Position";
		    // 
		    // groupBox2
		    // 
		    this.groupBox2.Controls.Add(this.label6);
		    this.groupBox2.Controls.Add(this.numericUpDownMonofloptimeSSI1);
		    this.groupBox2.Controls.Add(this.label7);
		    this.groupBox2.Controls.Add(this.label8);
		    this.groupBox2.Controls.Add(this.comboBoxResolutionSSI1);
		    this.groupBox2.Controls.Add(this.label9);
		    this.groupBox2.Controls.Add(this.checkBoxGraySSI1);
		    this.groupBox2.Controls.Add(this.checkBoxMultipleReadSSI1);
		    this.groupBox2.Controls.Add(this.buttonWriteSSI1);
		    this.groupBox2.Controls.Add(this.buttonReadSSI1);
		    this.groupBox2.Controls.Add(this.textBoxPositionSSI1);
		    this.groupBox2.Controls.Add(this.label10);
		    this.groupBox2.Location = new System.Drawing.Point(298, 12);
		    this.groupBox2.Name = "groupBox2";
		    this.groupBox2.Size = new System.Drawing.Size(280, 151);
		    this.groupBox2.TabIndex = 13;
		    this.groupBox2.TabStop = false;
		    this.groupBox2.Text = " SSI1 ";
		    // 
		    // label6
		    // 
		    this.label6.AutoSize = true;
		    this.label6.Location = new System.Drawing.Point(169, 120);
		    this.label6.Name = "label6";
		    this.label6.Size = new System.Drawing.Size(18, 13);
		    this.label6.TabIndex = 12;
		    this.label6.Text = "us";
		    // 
		    // numericUpDownMonofloptimeSSI1
		    // 
		    this.numericUpDownMonofloptimeSSI1.Location = new System.Drawing.Point(115, 118);
		    this.numericUpDownMonofloptimeSSI1.Maximum = new decimal(new int[] {
		    63,
		    0,
		    0,
		    0});
		    this.numericUpDownMonofloptimeSSI1.Minimum = new decimal(new int[] {
		    1,
		    0,
		    0,
		    0});
		    this.numericUpDownMonofloptimeSSI1.Name = "numericUpDownMonofloptimeSSI1";
		    this.numericUpDownMonofloptimeSSI1.Size = new System.Drawing.Size(48, 20);
		    this.numericUpDownMonofloptimeSSI1.TabIndex = 11;
		    this.numericUpDownMonofloptimeSSI1.Value = new decimal(new int[] {
		    1,
		    0,
		    0,
		    0});
		    this.numericUpDownMonofloptimeSSI1.ValueChanged += new System.EventHandler(this.numericUpDownMonofloptimeSSI1_ValueChanged);
		    // 
		    // label7
		    // 
		    this.label7.AutoSize = true;
		    this.label7.Location = new System.Drawing.Point(112, 101);
		    this.label7.Name = "label7";
		    this.label7.Size = new System.Drawing.Size(67, 13);
		    this.label7.TabIndex = 9;
		    this.label7.Text = "Monoflopzeit";
		    // 
		    // label8
		    // 
		    this.label8.AutoSize = true;
		    this.label8.Location = new System.Drawing.Point(66, 120);
		    this.label8.Name = "label8";
		    this.label8.Size = new System.Drawing.Size(19, 13);
		    this.label8.TabIndex = 8;
		    this.label8.Text = "Bit";
		    // 
		    // comboBoxResolutionSSI1
		    // 
		    this.comboBoxResolutionSSI1.FormattingEnabled = true;
		    this.comboBoxResolutionSSI1.Items.AddRange(new object[] {
		    "1",
		    "2",
		    "3",
		    "4",
		    "5",
		    "6",
		    "7",
		    "8",
		    "9",
		    "10",
		    "11",
		    "12",
		    "13",
		    "14",
		    "15",
		    "16",
		    "17",
		    "18",
		    "19",
		    "20",
		    "21",
		    "22",
		    "23",
		    "24",
		    "25",
		    "26",
		    "27",
		    "28",
		    "29",
		    "30",
		    "31",
		    "32"});
		    this.comboBoxResolutionSSI1.Location = new System.Drawing.Point(7, 117);
		    this.comboBoxResolutionSSI1.MaxDropDownItems = 15;
		    this.comboBoxResolutionSSI1.Name = "comboBoxResolutionSSI1";
		    this.comboBoxResolutionSSI1.Size = new System.Drawing.Size(53, 21);
		    this.comboBoxResolutionSSI1.TabIndex = 7;
		    this.comboBoxResolutionSSI1.SelectedIndexChanged += new System.EventHandler(this.comboBoxResolutionSSI1_SelectedIndexChanged);
		    // 
		    // label9
		    // 
		    this.label9.AutoSize = true;
		    this.label9.Location = new System.Drawing.Point(6, 101);
		    this.label9.Name = "label9";
		    this.label9.Size = new System.Drawing.Size(54, 13);
		    this.label9.TabIndex = 6;
		    this.label9.Text = "Auflösung";
		    // 
		    // checkBoxGraySSI1
		    // 
		    this.checkBoxGraySSI1.AutoSize = true;
		    this.checkBoxGraySSI1.Location = new System.Drawing.Point(9, 81);
		    this.checkBoxGraySSI1.Name = "checkBoxGraySSI1";
		    this.checkBoxGraySSI1.Size = new System.Drawing.Size(72, 17);
		    this.checkBoxGraySSI1.TabIndex = 5;
		    this.checkBoxGraySSI1.Text = "Graycode";
		    this.checkBoxGraySSI1.UseVisualStyleBackColor = true;
		    this.checkBoxGraySSI1.CheckedChanged += new System.EventHandler(this.checkBoxGraySSI1_CheckedChanged);
		    // 
		    // checkBoxMultipleReadSSI1
		    // 
		    this.checkBoxMultipleReadSSI1.AutoSize = true;
		    this.checkBoxMultipleReadSSI1.Location = new System.Drawing.Point(9, 58);
		    this.checkBoxMultipleReadSSI1.Name = "checkBoxMultipleReadSSI1";
		    this.checkBoxMultipleReadSSI1.Size = new System.Drawing.Size(119, 17);
		    this.checkBoxMultipleReadSSI1.TabIndex = 4;
		    this.checkBoxMultipleReadSSI1.Text = "Mehrfachauslesung";
		    this.checkBoxMultipleReadSSI1.UseVisualStyleBackColor = true;
		    this.checkBoxMultipleReadSSI1.CheckedChanged += new System.EventHandler(this.checkBoxMultipleReadSSI1_CheckedChanged);
		    // 
		    // buttonWriteSSI1
		    // 
		    this.buttonWriteSSI1.Location = new System.Drawing.Point(196, 32);
		    this.buttonWriteSSI1.Name = "buttonWriteSSI1";
		    this.buttonWriteSSI1.Size = new System.Drawing.Size(75, 23);
		    this.buttonWriteSSI1.TabIndex = 3;
		    this.buttonWriteSSI1.Text = "Schreiben";
		    this.buttonWriteSSI1.UseVisualStyleBackColor = true;
		    this.buttonWriteSSI1.Click += new System.EventHandler(this.buttonWriteSSI1_Click);
		    // 
		    // buttonReadSSI1
		    // 
		    this.buttonReadSSI1.Location = new System.Drawing.Point(115, 32);
		    this.buttonReadSSI1.Name = "buttonReadSSI1";
		    this.buttonReadSSI1.Size = new System.Drawing.Size(75, 23);
		    this.buttonReadSSI1.TabIndex = 2;
		    this.buttonReadSSI1.Text = "Lesen";
		    this.buttonReadSSI1.UseVisualStyleBackColor = true;
		    this.buttonReadSSI1.Click += new System.EventHandler(this.buttonReadSSI1_Click);
		    // 
		    // textBoxPositionSSI1
		    // 
		    this.textBoxPositionSSI1.Location = new System.Drawing.Point(9, 32);
		    this.textBoxPositionSSI1.Name = "textBoxPositionSSI1";
		    this.textBoxPositionSSI1.Size = new System.Drawing.Size(100, 20);
		    this.textBoxPositionSSI1.TabIndex = 1;
		    // 
		    // label10
		    // 
		    this.label10.AutoSize = true;
		    this.label10.Location = new System.Drawing.Point(6, 16);
		    this.label10.Name = "label10";
		    this.label10.Size = new System.Drawing.Size(44, 13);
		    this.label10.TabIndex = 0;
		    this.label10.Text = "Position";
		    // 
		    // groupBox3
		    // 
		    this.groupBox3.Controls.Add(this.textBoxSerialNumber);
		    this.groupBox3.Controls.Add(this.textBoxNrCards);
		    this.groupBox3.Controls.Add(this.label12);
		    this.groupBox3.Controls.Add(this.label11);
		    this.groupBox3.Location = new System.Drawing.Point(12, 169);
		    this.groupBox3.Name = "groupBox3";
		    this.groupBox3.Size = new System.Drawing.Size(565, 45);
		    this.groupBox3.TabIndex = 14;
		    this.groupBox3.TabStop = false;
		    this.groupBox3.Text = " Karte ";
		    // 
		    // textBoxSerialNumber
		    // 
		    this.textBoxSerialNumber.Location = new System.Drawing.Point(482, 13);
		    this.textBoxSerialNumber.Name = "textBoxSerialNumber";
		    this.textBoxSerialNumber.ReadOnly = true;
		    this.textBoxSerialNumber.Size = new System.Drawing.Size(75, 20);
		    this.textBoxSerialNumber.TabIndex = 3;
		    // 
		    // textBoxNrCards
		    // 
		    this.textBoxNrCards.Location = new System.Drawing.Point(137, 13);
		    this.textBoxNrCards.Name = "textBoxNrCards";
		    this.textBoxNrCards.ReadOnly = true;
		    this.textBoxNrCards.Size = new System.Drawing.Size(42, 20);
		    this.textBoxNrCards.TabIndex = 2;
		    // 
		    // label12
		    // 
		    this.label12.AutoSize = true;
		    this.label12.Location = new System.Drawing.Point(334, 16);
		    this.label12.Name = "label12";
		    this.label12.Size = new System.Drawing.Size(142, 13);
		    this.label12.TabIndex = 1;
		    this.label12.Text = "Seriennummer aktuelle Karte";
		    // 
		    // label11
		    // 
		    this.label11.AutoSize = true;
		    this.label11.Location = new System.Drawing.Point(6, 16);
		    this.label11.Name = "label11";
		    this.label11.Size = new System.Drawing.Size(125, 13);
		    this.label11.TabIndex = 0;
		    this.label11.Text = "Anzahl installierter Karten";
		    // 
		    // S1417S04
		    // 
		    this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
		    this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
		    this.CancelButton = this.buttonCancel;
		    this.ClientSize = new System.Drawing.Size(594, 257);
		    this.ControlBox = false;
		    this.Controls.Add(this.groupBox3);
		    this.Controls.Add(this.groupBox2);
		    this.Controls.Add(this.groupBox1);
		    this.Controls.Add(this.buttonCancel);
		    this.Name = "S1417S04";
		    this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
		    this.Text = "SSI 1417-S04 Beispiel für X64";
		    this.Load += new System.EventHandler(this.S1417S04_Load);
		    this.groupBox1.ResumeLayout(false);
		    this.groupBox1.PerformLayout();
		    ((System.ComponentModel.ISupportInitialize)(this.numericUpDownMonofloptimeSSI0)).EndInit();
		    this.groupBox2.ResumeLayout(false);
		    this.groupBox2.PerformLayout();
		    ((System.ComponentModel.ISupportInitialize)(this.numericUpDownMonofloptimeSSI1)).EndInit();
		    this.groupBox3.ResumeLayout(false);
		    this.groupBox3.PerformLayout();
		    this.ResumeLayout(false);

		}
		#endregion

	    /// <summary>
	    /// Set to null and disposed in Dispose only when non-null.
	    /// </summary>
	    private System.ComponentModel.IContainer components = null;
		public S1417S04()
        {
            InitializeComponent();
        }

		/// <summary>
		/// Windows Forms needs a single-threaded apartment on the UI thread.
		/// </summary>
		[STAThread]
		static void Main()
		{
			Application.Run(new S1417S04());
		}

        private void S1417S04_Load(object sender, System.EventArgs e)
		{
			byte ReturnValue;
			byte NrCards;
			uint SerialNumber;

			// The device is opened first, because every later call goes through it. After a
			// reported error the method carries on, and later calls report their own codes.
			ReturnValue = S1417S04_X64_DLL.S1417S04_InitDevice();

			if (ReturnValue != 0)
				ShowError(ReturnValue);

			m_PositionSSI0 = 0;
			m_String = m_PositionSSI0.ToString();
			textBoxPositionSSI0.Text = m_String;

			m_PositionSSI1 = 0;
			m_String = m_PositionSSI1.ToString();
			textBoxPositionSSI1.Text = m_String;

			// Each assignment to a control below raises its change handler when the value actually
			// changes. So SetConfiguration already runs with partly set fields before the explicit
			// call further down sends the final word.
			m_SSI0MonoflopTime = 20;
			numericUpDownMonofloptimeSSI0.Value = m_SSI0MonoflopTime;

			m_SSI1MonoflopTime = 20;
			numericUpDownMonofloptimeSSI1.Value = m_SSI1MonoflopTime;

			m_SSI1Gray = 0;
			if (m_SSI1Gray != 0)
				checkBoxGraySSI1.CheckState = CheckState.Checked;
			else
				checkBoxGraySSI1.CheckState = CheckState.Unchecked;

			m_SSI1MultipleRead = 0;
			if (m_SSI1MultipleRead != 0)
				checkBoxMultipleReadSSI1.CheckState = CheckState.Checked;
			else
				checkBoxMultipleReadSSI1.CheckState = CheckState.Unchecked;

			m_SSI1Resolution = 13;
			// The combo items are "1" to "32", so index 12 shows "13"; the resolution handler adds
			// the one back.
			comboBoxResolutionSSI1.SelectedIndex = m_SSI1Resolution - 1;

			m_SSI0Gray = 0;
			if (m_SSI0Gray != 0)
				checkBoxGraySSI0.CheckState = CheckState.Checked;
			else
				checkBoxGraySSI0.CheckState = CheckState.Unchecked;

			m_SSI0MultipleRead = 0;
			if (m_SSI0MultipleRead != 0)
				checkBoxMultipleReadSSI0.CheckState = CheckState.Checked;
			else
				checkBoxMultipleReadSSI0.CheckState = CheckState.Unchecked;

			m_SSI0Resolution = 13;
			comboBoxResolutionSSI0.SelectedIndex = m_SSI0Resolution - 1;

			// With the defaults (resolution 13, monoflop 20, no flags), both halves pack to
			// 0x050D, which gives the word 0x050D050D.
			SetConfiguration();

			ReturnValue = S1417S04_X64_DLL.S1417S04_SetSSI0Value(CARDNUMBER, m_PositionSSI0);
			if (ReturnValue != 0)
				ShowError(ReturnValue);

			ReturnValue = S1417S04_X64_DLL.S1417S04_SetSSI1Value(CARDNUMBER, m_PositionSSI1);
			if (ReturnValue != 0)
				ShowError(ReturnValue);

			// NrCards is shown even when the call reported an error.
			ReturnValue = S1417S04_X64_DLL.S1417S04_GetCardCount(out NrCards);
			if (ReturnValue != 0)
				ShowError(ReturnValue);
			m_String = NrCards.ToString();
			textBoxNrCards.Text = m_String;

			ReturnValue = S1417S04_X64_DLL.S1417S04_GetCardNumber(CARDNUMBER,out SerialNumber);
			if (ReturnValue != 0)
				ShowError(ReturnValue);
			m_String = SerialNumber.ToString();
			textBoxSerialNumber.Text = m_String;
		}

		/// <summary>
		/// This button is also the form's CancelButton, so Escape reaches it too. The title bar has
		/// no control box, so this is the way out that closes the device before the form.
		/// </summary>
		private void buttonCancel_Click(object sender, System.EventArgs e)
		{
			S1417S04_X64_DLL.S1417S04_DeInitDevice();
			Close();
		}

		private void SetConfiguration()
		{
			byte ReturnValue;
			uint Config;

			// Layout per channel: resolution in bits 0 to 5, monoflop time in bits 6 to 11,
			// multiple read in bit 12 and Gray code in bit 13. SSI1 uses the same layout shifted
			// up by 16. Example: monoflop 20 and resolution 13 give 20<<6 | 13 = 1293.
			Config = (uint)m_SSI1Gray << 29
				| (uint)m_SSI1MultipleRead << 28
				| (uint)m_SSI1MonoflopTime << 22
				| (uint)m_SSI1Resolution << 16
				| (uint)m_SSI0Gray << 13
				| (uint)m_SSI0MultipleRead << 12
				| (uint)m_SSI0MonoflopTime<< 6
				| m_SSI0Resolution;

			ReturnValue =  S1417S04_X64_DLL.S1417S04_SetConf(CARDNUMBER, Config);
			if (ReturnValue != 0) 
				ShowError(ReturnValue);
		}

		/// <summary>
		/// Maps a device return code to a German message box. Codes without a case, such as 4 or 9,
		/// fall to the default text. Code 0 has its own notice, although the callers here only pass
		/// nonzero codes.
		/// </summary>
		private void ShowError(byte ErrorCode)
		{
			switch (ErrorCode)
			{
				case 0:
					MessageBox.Show("Es ist KEIN Fehler aufgetreten.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Warning);
					break;
				case 1:
					MessageBox.Show("DLL wurde bereits geöffnet.\n\nWurde eventuell der Aufruf der Funktion\nS1417S04_DeInitDevice vergessen?", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error);
					break;
				case 2:
					MessageBox.Show("DLL wurde nicht geöffnet.\n\nRufen Sie die Funktion\nS1417S04_InitDevice auf.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error);
					break;
				case 3:
					MessageBox.Show("Es wurde keine SSI1417-S04 gefunden.\n\nPrüfen Sie bitte die Installation der Karte und des Treibers.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error);
					break;
				case 7:
					MessageBox.Show("Der Treiber wurde nicht gefunden.\n\nPrüfen Sie bitte die Installation der Karte und des Treibers.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error);
					break;
				case 8:
					MessageBox.Show("Es wurde unbekannter Fehler entdeckt.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error);
					break;
				case 10:
					MessageBox.Show("Es wurde ein fehlerhafter Wert an die Funktion übergeben.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error);
					break;
				case 14:
					MessageBox.Show("Die SSI1417-S04 wurde noch nicht konfiguriert.\n\nSetzen Sie bitte als Erstes die Konfiguration\nmit der Funktion S1417S04_SetConf.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error);
					break;
				default:
					MessageBox.Show("Unbekannter Fehler-Code.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error);
					break;
			}
		}

		/// <summary>
		/// Refreshes both text boxes from the fields. Reading one channel therefore also overwrites
		/// any unsaved edit in the other channel's box.
		/// </summary>
		private void UpdatePositions()
		{
			m_String = m_PositionSSI0.ToString();
			textBoxPositionSSI0.Text = m_String;

			m_String = m_PositionSSI1.ToString();
			textBoxPositionSSI1.Text = m_String;
		}

		private void buttonReadSSI0_Click(object sender, System.EventArgs e)
		{
			byte ReturnValue;

			// The out argument writes straight into the field, which UpdatePositions then
			// displays.
			ReturnValue = S1417S04_X64_DLL.S1417S04_GetSSI0Value(CARDNUMBER, out m_PositionSSI0);
			if (ReturnValue != 0) 
				ShowError(ReturnValue);

			UpdatePositions();
		}

		private void buttonReadSSI1_Click(object sender, System.EventArgs e)
		{
			byte ReturnValue;

			ReturnValue = S1417S04_X64_DLL.S1417S04_GetSSI1Value(CARDNUMBER, out m_PositionSSI1);
			if (ReturnValue != 0)
				ShowError(ReturnValue);

			UpdatePositions();
		}

		private void buttonWriteSSI0_Click(object sender, System.EventArgs e)
		{
			byte ReturnValue;
			uint Config;
			uint OldPosition;

			m_String = textBoxPositionSSI0.Text;

			try
			{
				// Any parse failure, whether empty, negative, non-numeric or above uint range,
				// falls to zero instead of aborting the write.
				m_PositionSSI0 = Convert.ToUInt32(m_String);
			}
			catch
			{
				m_PositionSSI0 = 0;
			}

			//read out maximum bit resolution
			OldPosition = m_PositionSSI0;
			// The configuration is read back from the card rather than from the fields, so the
			// mask follows what the card holds.
			ReturnValue = S1417S04_X64_DLL.S1417S04_GetConf(CARDNUMBER, out Config);
			if (ReturnValue != 0)
				ShowError(ReturnValue);
			// Keeps the low five bits of SSI0's resolution. A resolution of 32 has none of these
			// bits set and yields 0, so the value then stays unmasked.
			Config &= 0x1F;

			// Example: resolution 13 gives the mask (1<<13)-1 = 8191, and an entry of 10000
			// becomes 10000 & 8191 = 1808.
			if (Config != 0)
				m_PositionSSI0 &= ((1u << (int)Config) - 1u);

			ReturnValue = S1417S04_X64_DLL.S1417S04_SetSSI0Value(CARDNUMBER, m_PositionSSI0);
			if (ReturnValue != 0)
				ShowError(ReturnValue);

			ReturnValue = S1417S04_X64_DLL.S1417S04_GetSSI0Value(CARDNUMBER, out Config);
			if (ReturnValue != 0)
				ShowError(ReturnValue);

			// The box is rewritten only when masking or parsing changed the value, so the user
			// sees what was actually stored.
			if (OldPosition != m_PositionSSI0)
			{
				m_String = m_PositionSSI0.ToString();
				textBoxPositionSSI0.Text = m_String;
			}
		}

		private void buttonWriteSSI1_Click(object sender, System.EventArgs e)
		{
			byte ReturnValue;
			uint Config;
			uint OldPosition;

			m_String = textBoxPositionSSI1.Text;

			try
			{
				// Same parse rule as the SSI0 write: any failure stores zero.
				m_PositionSSI1 = Convert.ToUInt32(m_String);
			}
			catch
			{
				m_PositionSSI1 = 0;
			}

			//read out maximum bit resolution
			OldPosition = m_PositionSSI1;
			ReturnValue = S1417S04_X64_DLL.S1417S04_GetConf(CARDNUMBER, out Config);
			if (ReturnValue != 0)
				ShowError(ReturnValue);
			// SSI1's resolution sits 16 bits higher, so the word is shifted down before the same
			// five-bit mask and the same rule for 32 apply.
			Config = (Config >> 16) & 0x1F;
			if (Config != 0)
				m_PositionSSI1 &= ((1u << (int)Config) - 1u);

			ReturnValue = S1417S04_X64_DLL.S1417S04_SetSSI1Value(CARDNUMBER, m_PositionSSI1);
			if (ReturnValue != 0)
				ShowError(ReturnValue);

			ReturnValue = S1417S04_X64_DLL.S1417S04_GetSSI1Value(CARDNUMBER, out Config);
			if (ReturnValue != 0)
				ShowError(ReturnValue);

			if (OldPosition != m_PositionSSI1)
			{
				m_String = m_PositionSSI1.ToString();
				textBoxPositionSSI1.Text = m_String;
			}
		}

		private void checkBoxGraySSI0_CheckedChanged(object sender, System.EventArgs e)
		{
			// The flag is kept as 0 or 1 because SetConfiguration shifts it into a single bit.
			if (checkBoxGraySSI0.CheckState == CheckState.Checked)
				m_SSI0Gray = 1;
			else
				m_SSI0Gray = 0;

			SetConfiguration();
		}

		private void checkBoxGraySSI1_CheckedChanged(object sender, System.EventArgs e)
		{
			if (checkBoxGraySSI1.CheckState == CheckState.Checked)
				m_SSI1Gray = 1;
			else
				m_SSI1Gray = 0;

			SetConfiguration();
		}

		private void checkBoxMultipleReadSSI0_CheckedChanged(object sender, System.EventArgs e)
		{
			if (checkBoxMultipleReadSSI0.CheckState == CheckState.Checked)
				m_SSI0MultipleRead = 1;
			else
				m_SSI0MultipleRead = 0;

			SetConfiguration();
		}

		private void checkBoxMultipleReadSSI1_CheckedChanged(object sender, System.EventArgs e)
		{
			if (checkBoxMultipleReadSSI1.CheckState == CheckState.Checked)
				m_SSI1MultipleRead = 1;
			else
				m_SSI1MultipleRead = 0;

			SetConfiguration();
		}

		private void numericUpDownMonofloptimeSSI0_ValueChanged(object sender, System.EventArgs e)
		{
			// The spin box limits the value to 1 to 63, which fits both the byte and the six-bit
			// monoflop field.
			m_SSI0MonoflopTime = (byte)numericUpDownMonofloptimeSSI0.Value;
			SetConfiguration();
		}

		private void numericUpDownMonofloptimeSSI1_ValueChanged(object sender, System.EventArgs e)
		{
			m_SSI1MonoflopTime = (byte)numericUpDownMonofloptimeSSI1.Value;
			SetConfiguration();
		}

		private void comboBoxResolutionSSI0_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// Converts the zero-based index back to a bit count; with no selection, index -1 gives
			// 0.
			m_SSI0Resolution = Convert.ToByte(comboBoxResolutionSSI0.SelectedIndex + 1);
			SetConfiguration();
		}

		private void comboBoxResolutionSSI1_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			m_SSI1Resolution = Convert.ToByte(comboBoxResolutionSSI1.SelectedIndex + 1);
			SetConfiguration();
		}
	}
}
