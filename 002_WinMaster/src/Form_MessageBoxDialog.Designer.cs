namespace WinMaster
{
    partial class Form_MessageBoxDialog
    {
        /// <summary>
        /// 必需的设计器变量。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 清理所有正在使用的资源。
        /// </summary>
        /// <param name="disposing">如果应释放托管资源，为 true；否则为 false。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows 窗体设计器生成的代码

        /// <summary>
        /// 设计器支持所需的方法 - 不要
        /// 使用代码编辑器修改此方法的内容。
        /// </summary>
        private void InitializeComponent()
        {
            this.label_MessageTitle = new System.Windows.Forms.Label();
            this.label_MessageInfo = new System.Windows.Forms.Label();
            this.pictureBox_Image = new System.Windows.Forms.PictureBox();
            this.button_B1 = new System.Windows.Forms.Button();
            this.button_B2 = new System.Windows.Forms.Button();
            this.checkBox1 = new System.Windows.Forms.CheckBox();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_Image)).BeginInit();
            this.SuspendLayout();
            // 
            // label_MessageTitle
            // 
            this.label_MessageTitle.AutoSize = true;
            this.label_MessageTitle.Font = new System.Drawing.Font("SimSun", 12F, System.Drawing.FontStyle.Bold);
            this.label_MessageTitle.Location = new System.Drawing.Point(78, 15);
            this.label_MessageTitle.Name = "label_MessageTitle";
            this.label_MessageTitle.TabIndex = 0;
            // 
            // label_MessageInfo
            // 
            this.label_MessageInfo.Location = new System.Drawing.Point(80, 45);
            this.label_MessageInfo.Name = "label_MessageInfo";
            this.label_MessageInfo.Size = new System.Drawing.Size(300, 70);
            this.label_MessageInfo.TabIndex = 1;
            // 
            // pictureBox_Image
            // 
            this.pictureBox_Image.Location = new System.Drawing.Point(15, 15);
            this.pictureBox_Image.Name = "pictureBox_Image";
            this.pictureBox_Image.Size = new System.Drawing.Size(48, 48);
            this.pictureBox_Image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox_Image.TabIndex = 2;
            this.pictureBox_Image.TabStop = false;
            // 
            // button_B1
            // 
            this.button_B1.Location = new System.Drawing.Point(200, 125);
            this.button_B1.Name = "button_B1";
            this.button_B1.Size = new System.Drawing.Size(85, 28);
            this.button_B1.TabIndex = 3;
            this.button_B1.Click += new System.EventHandler(this.button_B1_Click);
            // 
            // button_B2
            // 
            this.button_B2.Location = new System.Drawing.Point(295, 125);
            this.button_B2.Name = "button_B2";
            this.button_B2.Size = new System.Drawing.Size(85, 28);
            this.button_B2.TabIndex = 4;
            this.button_B2.Click += new System.EventHandler(this.button_B2_Click);
            // 
            // checkBox1
            // 
            this.checkBox1.AutoSize = true;
            this.checkBox1.Location = new System.Drawing.Point(15, 131);
            this.checkBox1.Name = "checkBox1";
            this.checkBox1.TabIndex = 5;
            // 
            // Form_MessageBoxDialog
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(394, 165);
            this.Controls.Add(this.label_MessageTitle);
            this.Controls.Add(this.label_MessageInfo);
            this.Controls.Add(this.pictureBox_Image);
            this.Controls.Add(this.button_B1);
            this.Controls.Add(this.button_B2);
            this.Controls.Add(this.checkBox1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Form_MessageBoxDialog";
            this.ShowInTaskbar = false;
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_Image)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        public System.Windows.Forms.Label label_MessageTitle;
        public System.Windows.Forms.Label label_MessageInfo;
        public System.Windows.Forms.PictureBox pictureBox_Image;
        public System.Windows.Forms.Button button_B1;
        public System.Windows.Forms.Button button_B2;
        public System.Windows.Forms.CheckBox checkBox1;
    }
}
