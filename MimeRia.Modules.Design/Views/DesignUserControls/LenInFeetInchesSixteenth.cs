/*
 * A WinForms user control that holds a length in three text boxes: feet, whole inches and
 * sixteenths of an inch. Length joins the boxes into a string such as 5' 3 7/16", SetLength splits
 * such a string back into the boxes, Validate checks the joined digits through the work item's
 * validation service, and GetDecimalLength turns the built string into millimeters. The three
 * boxes are the only state, and Clear empties all of them; both SetLength and the failure paths of
 * Validate call it.
 */
using System;
using System.Text;
using System.ComponentModel;
using System.Windows.Forms;

using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinGrid;

using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
using Constants = MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using DisplayOption = MimeRia.Infrastructure.Interface.Constants.DisplayOption;
using UOM = MimeRia.Infrastructure.bribeLioSharedServices.UOM;


namespace MimeRia.Modules.Design.Views.DesignUserControls
{
    [global::Microsoft.Practices.CompositeUI.SmartParts.SmartPart]
    public class LenInFeetInchesSixteenth : bribeLioUserControlBase
    {
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.TextBox txtFeet;
        private System.Windows.Forms.TextBox txtInches;
        private System.Windows.Forms.TextBox txtDecimalInches;
        private System.Windows.Forms.Label lblFeet;
        private System.Windows.Forms.Label lblInches;
        private System.Windows.Forms.Label lbl16th;

        public LenInFeetInchesSixteenth()
        {
            InitializeComponent();
        }

        /// <summary>
        /// To Get Length from controls
        /// </summary>
        public string Length()
        {
            // Empty boxes fall back so the result always starts with feet, e.g. feet "5", inches
            // empty, sixteenths "7" gives 5' 0 7/16", and all three empty gives just 0'.
            StringBuilder sb = new StringBuilder();

            if (txtFeet.Text.Length > 0)
            {
                sb.Append(txtFeet.Text);
            }
            else
            {
                sb.Append("0");
            }
            sb.Append("'");

            if (txtInches.Text.Length > 0)
            {
                sb.Append(" ");
                sb.Append(txtInches.Text);
            }
            else if (txtDecimalInches.Text.Length > 0)
            {
                // A 0 inch placeholder is written when only sixteenths are present, so the string
                // keeps its feet, inches, sixteenths order.
                sb.Append(" ");
                sb.Append("0");

            }

            if (txtDecimalInches.Text.Length > 0)
            {
                sb.Append(" ");
                sb.Append(txtDecimalInches.Text);
                sb.Append("/16\"");
            }
            else if (txtInches.Text.Length > 0)
            {
                // The closing inch mark is added here only when there are no sixteenths, because
                // the sixteenths branch already ends with it.
                sb.Append("\"");
            }
            return sb.ToString();

        }


        /// <summary>
        /// To Clear the feet, inches and sixteenths
        /// </summary>
        public void Clear()
        {
            txtFeet.Clear();
            txtInches.Clear();
            txtDecimalInches.Clear();
        }
        public bool Validate(string ControlName, Constants.EditTypes Lengthtype)
        {
            // The boxes are joined without separators, so 5 feet, 3 inches and 7 sixteenths become
            // "537", which is checked and parsed as one number.
            string sLength = txtFeet.Text.Trim() + txtInches.Text.Trim() + txtDecimalInches.Text.Trim();
            string msgId = string.Empty;
            // For any other edit type msgId stays empty.
            switch (Lengthtype)
            {
                case Constants.EditTypes.New:
                    msgId = "ValidNewLength"; break;
                case Constants.EditTypes.PlusOrMinus:
                    msgId = "ValidLengths"; break;
            }
            double dLength;
            if (bribeLioWorkItem.ValidationService.Validate(sLength, "VD_00111", ControlName))
            {
                if (double.TryParse(sLength, out dLength) == true)
                {
                    // A joined value below 1, such as all zeros, is rejected only for non
                    // PlusOrMinus edits; PlusOrMinus accepts it.
                    if (Convert.ToDouble(sLength) < 1 && (Constants.EditTypes.PlusOrMinus != Lengthtype))
                    {
                        bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId(msgId, ControlName, DisplayOption.Alert, "Invalid Input");
                        txtFeet.Focus();
                        Clear();
                        return false;
                    }
                    return true;
                }
                else
                {
                    bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId(msgId, ControlName, DisplayOption.Alert, "Invalid Input");
                    Clear();
                    txtFeet.Focus();
                    return false;
                }
            }
            // When the validation service rejects the text, no message is shown here and the boxes
            // keep their contents.
            return false;
        }
        public void SetLength(string s, string defaultUOM)
        {
            Clear();
            // nIndex is the token count expected before the inches; it rises to 2 once a feet
            // token is consumed.
            int nIndex = 1;
            string sSeperator = " '\"/";
            StringTokenizer tokenizer = StringTokenizer.GetInstance();
            tokenizer.Tokenize(s, sSeperator.ToCharArray());

            bool Feetloc = false;
            // A foot mark counts only after position 0; a string that starts with it skips both
            // branches and is not read as feet.
            if (s.IndexOf("'") > 0)
            {
                Feetloc = true;
            }
            else if (s.IndexOf("'").Equals(-1))
            {
                int indexInch = s.IndexOf("\"");
                if (indexInch.Equals(-1))
                {
                    // With neither a foot nor an inch mark, the leading number is taken as feet
                    // unless the default unit is inch.
                    Feetloc = !defaultUOM.Equals(UOM.UOM.inch.Description.ToString());
                }
            }

            bool bFraction = false;
            if (s.IndexOf("/") > 0)
            {
                bFraction = true;
            }
            if (Feetloc.Equals(true))
            {
                txtFeet.Text = tokenizer.GetNextDouble().ToString();
                nIndex++;
            }
            bool bInch = false;
            //check for 13.25" type of input
            if (s.IndexOf(".") > 0)
            {
                bInch = true;
            }
            // Inches are read only when the token count equals nIndex, nIndex plus one without a
            // slash, or nIndex plus two.
            if ((tokenizer.Count.Equals(nIndex)) || (tokenizer.Count.Equals(nIndex + 1) && (bFraction == false)) || (tokenizer.Count.Equals(nIndex + 2)))
            {
                if (bInch == true)
                {
                    StringTokenizer dummy = StringTokenizer.GetInstance();
                    // The inch value is formatted again and split on the decimal point; the whole
                    // part goes to inches and the fraction is scaled to sixteenths.
                    dummy.Tokenize(tokenizer.GetNextDouble().ToString(), ".".ToCharArray());
                    txtInches.Text = dummy.GetNextInt32().ToString();
                    // Decimal inches become sixteenths: 13.25 gives 13 inches and Math.Round(4),
                    // which is 4 sixteenths.
                    double dValue = System.Math.Round(double.Parse("0." + dummy.PeekNextToken()) * 16);
                    txtDecimalInches.Text = dValue.ToString();
                }
                else
                {
                    txtInches.Text = tokenizer.GetNextInt32().ToString();
                }
            }
            // Any remaining token becomes the sixteenths, but only when no decimal point was seen,
            // since that path has already set them.
            if (tokenizer.PeekNextToken().Length > 0 && bInch == false)
            {
                txtDecimalInches.Text = tokenizer.GetNextInt32().ToString();
            }
        }

        /// <summary>
        /// To Get Length in millimeters
        /// </summary>
        public decimal GetDecimalLength()
        {
            // Goes through the display string from Length, has StringDimenConvert turn it into
            // inches, then converts inches to millimeters.
            string sLength = Length();
            string sInchlength = StringDimenConvert.GetInstance().ParseFootInchSixteenthsToInches(sLength, "");
            double dInchLength = Convert.ToDouble(sInchlength);
            double dMMlength = UnitConversion.GetInstance().Convert(dInchLength, UOM.UOM.inch.Name.ToString(), UOM.UOM.millimeter.Name.ToString());
            return Convert.ToDecimal(dMMlength);
        }

        protected override void Dispose(bool disposing)
        {
            // components is disposed only when disposing is true and it is not null.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Places the feet, inches and sixteenths boxes left to right at x 2, 42 and 85, each with
        /// a bold mark label after it; every box is limited to 10 characters.
        /// </summary>
        private void InitializeComponent()
        {
            this.txtFeet = new System.Windows.Forms.TextBox();
            this.txtInches = new System.Windows.Forms.TextBox();
            this.txtDecimalInches = new System.Windows.Forms.TextBox();
            this.lblFeet = new System.Windows.Forms.Label();
            this.lblInches = new System.Windows.Forms.Label();
            this.lbl16th = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // txtFeet
            // 
            this.txtFeet.Location = new System.Drawing.Point(2, 2);
            this.txtFeet.MaxLength = 10;
            this.txtFeet.Name = "txtFeet";
            this.txtFeet.Size = new System.Drawing.Size(22, 20);
            this.txtFeet.TabIndex = 0;
            // 
            // txtInches
            // 
            this.txtInches.Location = new System.Drawing.Point(42, 2);
            this.txtInches.MaxLength = 10;
            this.txtInches.Name = "txtInches";
            this.txtInches.Size = new System.Drawing.Size(23, 20);
            this.txtInches.TabIndex = 1;
            // 
            // txtDecimalInches
            // 
            this.txtDecimalInches.Location = new System.Drawing.Point(85, 2);
            this.txtDecimalInches.MaxLength = 10;
            this.txtDecimalInches.Name = "txtDecimalInches";
            this.txtDecimalInches.Size = new System.Drawing.Size(23, 20);
            this.txtDecimalInches.TabIndex = 2;
            // 
            // lblFeet
            // 
            this.lblFeet.AutoSize = true;
            this.lblFeet.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblFeet.Location = new System.Drawing.Point(27, 3);
            this.lblFeet.Name = "lblFeet";
            this.lblFeet.Size = new System.Drawing.Size(10, 13);
            this.lblFeet.TabIndex = 1;
            this.lblFeet.Text = "'";
            // 
            // lblInches
            // 
            this.lblInches.AutoSize = true;
            this.lblInches.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblInches.Location = new System.Drawing.Point(68, 3);
            this.lblInches.Name = "lblInches";
            this.lblInches.Size = new System.Drawing.Size(13, 13);
            this.lblInches.TabIndex = 1;
            this.lblInches.Text = "\"";
            // 
            // lbl16th
            // 
            this.lbl16th.AutoSize = true;
            this.lbl16th.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbl16th.Location = new System.Drawing.Point(112, 7);
            this.lbl16th.Name = "lbl16th";
            this.lbl16th.Size = new System.Drawing.Size(27, 13);
            this.lbl16th.TabIndex = 1;
            this.lbl16th.Text = "/16";
            // 
            // LenInFeetInchesSixteenth
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.lbl16th);
            this.Controls.Add(this.lblInches);
            this.Controls.Add(this.lblFeet);
            this.Controls.Add(this.txtDecimalInches);
            this.Controls.Add(this.txtInches);
            this.Controls.Add(this.txtFeet);
            this.Name = "LenInFeetInchesSixteenth";
            this.Size = new System.Drawing.Size(139, 24);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

    }
}
