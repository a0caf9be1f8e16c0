using System;
using System.Windows.Forms;

namespace CrystalCorral
{
	static class Program
	{
		[STAThread]
		static void Main()
		{
			Application.Run(new Form1());
		}
	}
}
