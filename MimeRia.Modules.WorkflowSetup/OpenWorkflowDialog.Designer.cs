namespace MimeRia.Modules.WorkflowSetup
{
    partial class OpenWorkflowDialog
    {
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Button cancelButton;
        private System.Windows.Forms.Button okButton;
        private System.Windows.Forms.Label jobGroupLabel;
        private System.Windows.Forms.ComboBox jobGroupComboBox;
        private System.Windows.Forms.ComboBox jobTypeComboBox;
        private System.Windows.Forms.Label jobTypeLabel;
        private System.Windows.Forms.BindingSource workflowJobGroupCollectionBindingSource;
        private System.Windows.Forms.BindingSource workflowJobTypeCollectionBindingSource;

        #region Windows Form Designer generated code
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(OpenWorkflowDialog));
            this.cancelButton = new System.Windows.Forms.Button();
            this.okButton = new System.Windows.Forms.Button();
            this.jobGroupLabel = new System.Windows.Forms.Label();
            this.jobGroupComboBox = new System.Windows.Forms.ComboBox();
            this.workflowJobGroupCollectionBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.jobTypeComboBox = new System.Windows.Forms.ComboBox();
            this.workflowJobTypeCollectionBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.jobTypeLabel = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.workflowJobGroupCollectionBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.workflowJobTypeCollectionBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // cancelButton
            // 
            this.cancelButton.Location = new System.Drawing.Point(144, 107);
            this.cancelButton.Name = "cancelButton";
            this.cancelButton.Size = new System.Drawing.Size(75, 23);
            this.cancelButton.TabIndex = 0;
            this.cancelButton.Text = "Cancel";
            this.cancelButton.UseVisualStyleBackColor = true;
            this.cancelButton.Click += new System.EventHandler(this.cancelButton_Click);
            // 
            // okButton
            // 
            this.okButton.Location = new System.Drawing.Point(63, 107);
            this.okButton.Name = "okButton";
            this.okButton.Size = new System.Drawing.Size(75, 23);
            this.okButton.TabIndex = 1;
            this.okButton.Text = "OK";
            this.okButton.UseVisualStyleBackColor = true;
            this.okButton.Click += new System.EventHandler(this.okButton_Click);
            // 
            // jobGroupLabel
            // 
            this.jobGroupLabel.AutoSize = true;
            this.jobGroupLabel.Location = new System.Drawing.Point(13, 15);
            this.jobGroupLabel.Name = "jobGroupLabel";
            this.jobGroupLabel.Size = new System.Drawing.Size(56, 13);
            this.jobGroupLabel.TabIndex = 2;
            this.jobGroupLabel.Text = "Job Group";
            // 
            // jobGroupComboBox
            // 
            this.jobGroupComboBox.DataSource = this.workflowJobGroupCollectionBindingSource;
            this.jobGroupComboBox.DisplayMember = "JobGroupName";
            this.jobGroupComboBox.FormattingEnabled = true;
            this.jobGroupComboBox.Location = new System.Drawing.Point(74, 12);
            this.jobGroupComboBox.Name = "jobGroupComboBox";
            this.jobGroupComboBox.Size = new System.Drawing.Size(140, 21);
            this.jobGroupComboBox.TabIndex = 3;
            this.jobGroupComboBox.ValueMember = "JobGroupId";
            this.jobGroupComboBox.SelectedIndexChanged += new System.EventHandler(this.jobGroupComboBox_SelectedIndexChanged);
            // 
            // workflowJobGroupCollectionBindingSource
            // 
            this.workflowJobGroupCollectionBindingSource.DataSource = typeof(MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobGroup);
            // 
            // jobTypeComboBox
            // 
            this.jobTypeComboBox.DataSource = this.workflowJobTypeCollectionBindingSource;
            this.jobTypeComboBox.DisplayMember = "JobTypeName";
            this.jobTypeComboBox.FormattingEnabled = true;
            this.jobTypeComboBox.Location = new System.Drawing.Point(74, 54);
            this.jobTypeComboBox.Name = "jobTypeComboBox";
            this.jobTypeComboBox.Size = new System.Drawing.Size(140, 21);
            this.jobTypeComboBox.TabIndex = 5;
            this.jobTypeComboBox.ValueMember = "EntityAction";
            // 
            // workflowJobTypeCollectionBindingSource
            // 
            this.workflowJobTypeCollectionBindingSource.DataSource = typeof(MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobType);
            // 
            // jobTypeLabel
            // 
            this.jobTypeLabel.AutoSize = true;
            this.jobTypeLabel.Location = new System.Drawing.Point(13, 56);
            this.jobTypeLabel.Name = "jobTypeLabel";
            this.jobTypeLabel.Size = new System.Drawing.Size(51, 13);
            this.jobTypeLabel.TabIndex = 4;
            this.jobTypeLabel.Text = "Job Type";
            // 
            // OpenWorkflowDialog
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(234, 141);
            this.Controls.Add(this.jobTypeComboBox);
            this.Controls.Add(this.jobTypeLabel);
            this.Controls.Add(this.jobGroupComboBox);
            this.Controls.Add(this.jobGroupLabel);
            this.Controls.Add(this.okButton);
            this.Controls.Add(this.cancelButton);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(242, 175);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(242, 175);
            this.Name = "OpenWorkflowDialog";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Open Workflow";
            ((System.ComponentModel.ISupportInitialize)(this.workflowJobGroupCollectionBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.workflowJobTypeCollectionBindingSource)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion
    }
}
