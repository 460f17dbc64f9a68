using System.Runtime.CompilerServices;

namespace GarraVanUpgrade
{
	public partial class GarraVanUpgrade : global::System.Windows.Forms.Form
	{
		private global::System.ComponentModel.IContainer components;

		//NOTE: The following procedure is required by the Windows Form Designer

		//It can be modified using the Windows Form Designer.  

		//Do not modify it using the code editor.
		[global::System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			var resources = new global::System.ComponentModel.ComponentResourceManager(typeof(GarraVanUpgrade));
			btnExit = new global::System.Windows.Forms.Button();
			Panel1 = new global::System.Windows.Forms.Panel();
			lstFileNames = new global::System.Windows.Forms.ListBox();
			Pbr = new global::System.Windows.Forms.ProgressBar();
			lblUpdate = new global::System.Windows.Forms.Label();
			Panel1.SuspendLayout();
			SuspendLayout();
			// 
			// btnExit
			// 
			btnExit.Font = new global::System.Drawing.Font("Arial", 9f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, (byte)0);
			btnExit.Location = new global::System.Drawing.Point(493, 322);
			btnExit.Name = "btnExit";
			btnExit.Size = new global::System.Drawing.Size(78, 24);
			btnExit.TabIndex = 32;
			btnExit.Text = "&Exit";
			// 
			// Panel1
			// 
			Panel1.BorderStyle = global::System.Windows.Forms.BorderStyle.Fixed3D;
			Panel1.Controls.Add(lstFileNames);
			Panel1.Controls.Add(Pbr);
			Panel1.Location = new global::System.Drawing.Point(7, 49);
			Panel1.Name = "Panel1";
			Panel1.Size = new global::System.Drawing.Size(564, 263);
			Panel1.TabIndex = 31;
			// 
			// lstFileNames
			// 
			lstFileNames.Location = new global::System.Drawing.Point(24, 16);
			lstFileNames.Name = "lstFileNames";
			lstFileNames.Size = new global::System.Drawing.Size(488, 199);
			lstFileNames.TabIndex = 39;
			// 
			// Pbr
			// 
			Pbr.Location = new global::System.Drawing.Point(24, 224);
			Pbr.Name = "Pbr";
			Pbr.Size = new global::System.Drawing.Size(486, 24);
			Pbr.TabIndex = 38;
			Pbr.Visible = false;
			// 
			// lblUpdate
			// 
			lblUpdate.Font = new global::System.Drawing.Font("Arial", 9.75f, global::System.Drawing.FontStyle.Bold, global::System.Drawing.GraphicsUnit.Point, (byte)0);
			lblUpdate.ForeColor = global::System.Drawing.SystemColors.Highlight;
			lblUpdate.Location = new global::System.Drawing.Point(15, 21);
			lblUpdate.Name = "lblUpdate";
			lblUpdate.Size = new global::System.Drawing.Size(446, 20);
			lblUpdate.TabIndex = 30;
			lblUpdate.Text = "Starting update process....";
			// 
			// GarraVanUpgrade
			// 
			AutoScaleDimensions = new global::System.Drawing.SizeF(6f, 13f);
			AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
			ClientSize = new global::System.Drawing.Size(584, 356);
			Controls.Add(btnExit);
			Controls.Add(Panel1);
			Controls.Add(lblUpdate);
			Icon = (global::System.Drawing.Icon)resources.GetObject("$this.Icon");
			Name = "GarraVanUpgrade";
			Text = "GarraVan Upgrade";
			Panel1.ResumeLayout(false);
			ResumeLayout(false);
		}

		[AccessedThroughProperty("btnExit")]
		private global::System.Windows.Forms.Button _btnExit;

		internal virtual global::System.Windows.Forms.Button btnExit
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _btnExit;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[global::System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				var eventHandler = new global::System.EventHandler(btnExit_Click);
				if (_btnExit is not null)
				{
					_btnExit.Click -= eventHandler;
				}
				_btnExit = value;
				if (_btnExit is not null)
				{
					_btnExit.Click += eventHandler;
				}
			}
		}

		[AccessedThroughProperty("Panel1")]
		private global::System.Windows.Forms.Panel _Panel1;

		internal virtual global::System.Windows.Forms.Panel Panel1
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Panel1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[global::System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				_Panel1 = value;
			}
		}

		[AccessedThroughProperty("lstFileNames")]
		private global::System.Windows.Forms.ListBox _lstFileNames;

		internal virtual global::System.Windows.Forms.ListBox lstFileNames
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _lstFileNames;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[global::System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				_lstFileNames = value;
			}
		}

		[AccessedThroughProperty("Pbr")]
		private global::System.Windows.Forms.ProgressBar _Pbr;

		internal virtual global::System.Windows.Forms.ProgressBar Pbr
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Pbr;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[global::System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				_Pbr = value;
			}
		}

		[AccessedThroughProperty("lblUpdate")]
		private global::System.Windows.Forms.Label _lblUpdate;

		internal virtual global::System.Windows.Forms.Label lblUpdate
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _lblUpdate;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[global::System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				_lblUpdate = value;
			}
		}
	}
}
