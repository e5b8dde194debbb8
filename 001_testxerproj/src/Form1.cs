/*
 * Form whose Load handler runs the file conversion and then ends the application. Its buttons
 * either store the chosen file name in sr and hide the form, or quit.
 */
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using net.sf.mpxj.reader;
using net.sf.mpxj.primavera;
using net.sf.mpxj.writer;
using net.sf.mpxj.mspdi;
using net.sf.mpxj;

namespace testxerproj
{
	public partial class Form1 : Form
	{
		public string sr;
        public Form1()
		{
			// Load is subscribed before InitializeComponent, so Form1_Load runs when the form is
			// first shown and not during construction.
			Load += new EventHandler(Form1_Load);
			InitializeComponent();
		}

		[MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
		private void Button2_Click(object sender, EventArgs e)
		{
			ProjectData.EndApp();
		}

		[MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
		private void Button1_Click(object sender, EventArgs e)
		{
			if (OpenFileDialog1.ShowDialog() == DialogResult.OK)
			{
				sr = OpenFileDialog1.FileName;
				this.Hide();
			}
			ProjectData.EndApp();
		}

		[MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
		private void Form1_Load(object sender, EventArgs e)
		{
			// The conversion takes its paths from saved settings and does not read sr.
			xermain.convertfiles();
			ProjectData.EndApp();
		}
    }
}
