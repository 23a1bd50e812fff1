using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.Users.Views
{
    [SmartPart]
    public class CntrlConfiguration : bribeLioUserControlBase
    {

        #region Control Instances

        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.UltraWinTree.UltraTree settingsTree;
        private Infragistics.Win.Misc.UltraButton btnRestoreAllSettingsToDefault;
        private Infragistics.Win.Misc.UltraButton btnRestoreSelectedSettingsToDefault;
        private Infragistics.Win.Misc.UltraLabel ultraLabel16;
        #endregion
        System.Windows.Forms.PropertyGrid propertyGrid1;
        #region Life Cycle

        public CntrlConfiguration()
        {
            InitializeComponent();
        }

        public override void PopulateData()
        {
            throw new System.Exception("The method or operation is not implemented.");
        }
        #endregion

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.settingsTree = new Infragistics.Win.UltraWinTree.UltraTree();
            this.btnRestoreAllSettingsToDefault = new Infragistics.Win.Misc.UltraButton();
            this.btnRestoreSelectedSettingsToDefault = new Infragistics.Win.Misc.UltraButton();
            this.ultraLabel16 = new Infragistics.Win.Misc.UltraLabel();
            this.propertyGrid1 = new System.Windows.Forms.PropertyGrid();
            ((System.ComponentModel.ISupportInitialize)(this.settingsTree)).BeginInit();
            this.SuspendLayout();
            // 
            // settingsTree
            // 
            this.settingsTree.Location = new System.Drawing.Point(3, 3);
            this.settingsTree.Name = "settingsTree";
            this.settingsTree.Size = new System.Drawing.Size(274, 235);
            this.settingsTree.TabIndex = 1;
            // 
            // btnRestoreAllSettingsToDefault
            // 
            this.btnRestoreAllSettingsToDefault.Location = new System.Drawing.Point(3, 244);
            this.btnRestoreAllSettingsToDefault.Name = "btnRestoreAllSettingsToDefault";
            this.btnRestoreAllSettingsToDefault.Size = new System.Drawing.Size(183, 23);
            this.btnRestoreAllSettingsToDefault.TabIndex = 2;
            this.btnRestoreAllSettingsToDefault.Text = "Restore all settings to defaults";
           
            // 
            // btnRestoreSelectedSettingsToDefault
            // 
            this.btnRestoreSelectedSettingsToDefault.Location = new System.Drawing.Point(283, 215);
            this.btnRestoreSelectedSettingsToDefault.Name = "btnRestoreSelectedSettingsToDefault";
            this.btnRestoreSelectedSettingsToDefault.Size = new System.Drawing.Size(224, 23);
            this.btnRestoreSelectedSettingsToDefault.TabIndex = 3;
            this.btnRestoreSelectedSettingsToDefault.Text = "Restore selected settings to default";
            // 
            // ultraLabel16
            // 
            appearance1.TextVAlignAsString = "Middle";
            this.ultraLabel16.Appearance = appearance1;
            this.ultraLabel16.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold);
            this.ultraLabel16.Location = new System.Drawing.Point(18, 14);
            this.ultraLabel16.Name = "ultraLabel16";
            this.ultraLabel16.Size = new System.Drawing.Size(100, 23);
            this.ultraLabel16.TabIndex = 4;
            this.ultraLabel16.Text = "Settings Tree";
            // 
            // propertyGrid1
            // 
            this.propertyGrid1.Location = new System.Drawing.Point(284, 4);
            this.propertyGrid1.Name = "propertyGrid1";
            this.propertyGrid1.Size = new System.Drawing.Size(327, 205);
            this.propertyGrid1.TabIndex = 5;
            // 
            // CntrlConfiguration
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.Window;
            this.Controls.Add(this.propertyGrid1);
            this.Controls.Add(this.ultraLabel16);
            this.Controls.Add(this.btnRestoreSelectedSettingsToDefault);
            this.Controls.Add(this.btnRestoreAllSettingsToDefault);
            this.Controls.Add(this.settingsTree);
            this.Name = "CntrlConfiguration";
            this.Size = new System.Drawing.Size(614, 271);
            ((System.ComponentModel.ISupportInitialize)(this.settingsTree)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

    }

}
