using System;

namespace MEMORIALINCRA
{
	public partial class FormMEMORIALINCRA
	{
		// A plain window: the form names no controls.
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			Text = "MEMORIAL INCRA";
		}

		private void FormMEMORIAL_Load(object sender, EventArgs e)
		{
		}

		private void FormMEMORIAL_Resize(object sender, EventArgs e)
		{
		}
	}
}
