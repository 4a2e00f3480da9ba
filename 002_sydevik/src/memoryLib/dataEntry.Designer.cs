namespace sydevik.memoryLib
{
	partial class dataEntry
	{
		public System.Windows.Forms.TextBox TBValue;
		public System.Windows.Forms.TextBox TBStringRep;
		public System.Windows.Forms.PictureBox PBImgRep;

		private void InitializeComponent()
		{
			this.TBValue = new System.Windows.Forms.TextBox();
			this.TBStringRep = new System.Windows.Forms.TextBox();
			this.PBImgRep = new System.Windows.Forms.PictureBox();
			this.SuspendLayout();
			//
			// TBValue
			//
			this.TBValue.Location = new System.Drawing.Point(4, 4);
			this.TBValue.Name = "TBValue";
			this.TBValue.Size = new System.Drawing.Size(30, 20);
			//
			// TBStringRep
			//
			this.TBStringRep.Location = new System.Drawing.Point(4, 32);
			this.TBStringRep.Name = "TBStringRep";
			this.TBStringRep.Size = new System.Drawing.Size(86, 20);
			//
			// PBImgRep
			//
			this.PBImgRep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.PBImgRep.Location = new System.Drawing.Point(94, 4);
			this.PBImgRep.Name = "PBImgRep";
			this.PBImgRep.Size = new System.Drawing.Size(52, 52);
			this.PBImgRep.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
			//
			// dataEntry
			//
			this.Controls.Add(this.TBValue);
			this.Controls.Add(this.TBStringRep);
			this.Controls.Add(this.PBImgRep);
			this.Name = "dataEntry";
			this.Size = new System.Drawing.Size(150, 60);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
