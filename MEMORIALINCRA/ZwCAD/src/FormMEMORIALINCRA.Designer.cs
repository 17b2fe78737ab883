using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Windows.Forms;
using ZwSoft.ZwCAD.ApplicationServices;
using ZwSoft.ZwCAD.DatabaseServices;
using ZwSoft.ZwCAD.EditorInput;
using ZwSoft.ZwCAD.Geometry;
using ZwSoft.ZwCAD.Internal;
using ZwSoft.ZwCAD.Runtime;
using ZwSoft.ZwCAD.Windows;
using Microsoft.VisualBasic.CompilerServices;

namespace MEMORIALINCRA
{
	[DesignerGenerated]
	public partial class FormMEMORIALINCRA : Form
	{

		[DebuggerNonUserCode]
		public FormMEMORIALINCRA()
		{
			base.Load += FormMEMORIAL_Load;
			base.Resize += FormMEMORIAL_Resize;
			XVERTICE = new String [100000];
			XPONTO = new String [100000];
			XDISTANCIA = new String [100000];
			XAZIMUTE = new String [100000];
			XCOORDX = new String [100000];
			XCOORDY = new String [100000];
			XCOORDZ = new String [100000];
			XSGX = new String [100000];
			XSGY = new String [100000];
			XSGZ = new String [100000];
			XSITUACAO = new String [100000];
			XCONFRONTA = new String [100000];
			XFESCALA = new String [100000];
			XLATITUDE = new String [100000];
			XLONGITUDE = new String [100000];
			XRAIO = new String [100000];
			XCOMP = new String [100000];
			XHANDLE = new String [100000];
			XCOORDTLX = new String [10000];
			XCOORDTLY = new String [10000];
			XCOORDTLZ = new String [10000];
			XLATDEC = new String [10000];
			XLONDEC = new String [10000];
			XDISTUTM = new String [10000];
			XDISTTL = new String [10000];
			XAZMUTM = new String [10000];
			XAZMTL = new String [10000];
			XMETPOS = new String [10000];
			XTIPLIM = new String [10000];
			XCNS = new String [10000];
			XMATR = new String [10000];
			XDADOSPDF = new String [10000];
			XLPONTO = new String [5];
			XLSITUA = new String [6];
			XLCONFRO = new String [5];
			XLSITUAX = new String [6];
			XLCONFROX = new String [5];
			XLMC = new String [8];
			XLHE = new String [2];
			XLCC = new String [6];
			XLESC = new String [20];
			XLFOR = new String [10];
			XLDATUM = new String [4];
			XLNCDA = new String [6];
			XLNCDD = new String [5];
			XLNCDC = new String [13];
			XLNCDG = new String [13];
			XLNCDS = new String [5];
			XFLAGNORMAU = 0;
			XFLAGNORMAS = 0;

			doc = ZwSoft.ZwCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
			ed = doc.Editor;
			
			//This call is required by the Windows Form Designer.
			InitializeComponent();
			
		}

		//Form overrides dispose to clean up the component list.
		[DebuggerNonUserCode]
		protected override void Dispose(bool Disposing)
		{
			if (Disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(Disposing);
		}
		
		private IContainer components;

		string[] XVERTICE;
		string[] XPONTO;
		string[] XDISTANCIA ;
		string[] XAZIMUTE ;
		string[] XCOORDX ;
		string[] XCOORDY ;
		string[] XCOORDZ ;
		string[] XSGX;
		string[] XSGY;
		string[] XSGZ;
		string[] XSITUACAO;
		string[] XCONFRONTA ;
		string[] XFESCALA ;
		string[] XLATITUDE ;
		string[] XLONGITUDE ;
		string[] XRAIO ;
		string[] XCOMP ;
		string[] XHANDLE ;
		string[] XCOORDTLX ;
		string[] XCOORDTLY;
		string[] XCOORDTLZ;
		string[] XLATDEC;
		string[] XLONDEC;
		string[] XDISTUTM ;
		string[] XDISTTL ;
		string[] XAZMUTM ;
		string[] XAZMTL ;
		string[] XMETPOS ;
		string[] XTIPLIM ;
		string[] XCNS ;
		string[] XMATR ;
		string[] XDADOSPDF ;
		string[] XLPONTO ;
		string[] XLSITUA ;
		string[] XLCONFRO ;
		string[] XLSITUAX ;
		string[] XLCONFROX ;
		string[] XLMC;
		string[] XLHE;
		string[] XLCC ;
		string[] XLESC ;
		string[] XLFOR ;
		string[] XLDATUM ;
		string[] XLNCDA ;
		string[] XLNCDD ;
		string[] XLNCDC ;
		string[] XLNCDG ;
		string[] XLNCDS ;
		int XFLAGNORMAU;
		int XFLAGNORMAS;

		ZwSoft.ZwCAD.ApplicationServices.Document doc;
		ZwSoft.ZwCAD.EditorInput.Editor ed;

	}
}
