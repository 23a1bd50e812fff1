using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using System.Diagnostics;
using System.IO;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI.SmartParts;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTabControl;

namespace MimeRia.Modules.CutConfig
{
    public partial class frmApplicationSettingsView : System.Windows.Forms.Form, IApplicationSettingsView
    {
        private void InitializeComponentPart10()
        {
            Infragistics.Win.ValueListItem valueListItem85 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem86 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem87 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem88 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem89 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem90 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem91 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem92 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem93 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem94 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem95 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem96 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem97 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem98 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem99 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem100 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem101 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem102 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance211 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance212 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinEditors.DropDownEditorButton dropDownEditorButton4 = new Infragistics.Win.UltraWinEditors.DropDownEditorButton();
            Infragistics.Win.Appearance appearance213 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance214 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance215 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance216 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance217 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance218 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance219 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance220 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance221 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance222 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance223 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance224 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem103 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem104 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance225 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance226 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance227 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance228 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance229 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance230 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance231 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinEditors.DropDownEditorButton dropDownEditorButton5 = new Infragistics.Win.UltraWinEditors.DropDownEditorButton();
            Infragistics.Win.Appearance appearance232 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinEditors.DropDownEditorButton dropDownEditorButton6 = new Infragistics.Win.UltraWinEditors.DropDownEditorButton();
            Infragistics.Win.Appearance appearance233 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance234 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance235 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance236 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance237 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance238 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance239 = new Infragistics.Win.Appearance();
            this.panelInventory.Controls.Add(this.cntrlOutputLocationCutStation);
            this.panelInventory.Controls.Add(this.cntrlInputLocationShipping);
            this.panelInventory.Controls.Add(this.cbSourceShipping);
            this.panelInventory.Controls.Add(this.cbSourceCut);
            this.panelInventory.Controls.Add(this.cbProcessShipping);
            this.panelInventory.Controls.Add(this.cbProcessCut);
            this.panelInventory.Controls.Add(this.cbDestinationShippingInventory);
            this.panelInventory.Controls.Add(this.cbDestinationCutInventory);
            this.panelInventory.Controls.Add(this.cntrlShipListView);
            this.panelInventory.Controls.Add(this.cntrlCutListView);
            this.panelInventory.Controls.Add(this.ultraLabel25);
            this.panelInventory.Controls.Add(this.txtInputLocationShippingInventory);
            this.panelInventory.Controls.Add(this.lblAlternateLocationShipping);
            this.panelInventory.Controls.Add(this.lblOutputLocationShipping);
            this.panelInventory.Controls.Add(this.lblInputLocationShipping);
            this.panelInventory.Controls.Add(this.lblDestinationInventory);
            this.panelInventory.Controls.Add(this.lblSourceInventoryShipping);
            this.panelInventory.Controls.Add(this.lblProcessShipping);
            this.panelInventory.Controls.Add(this.lblShippingInventory);
            this.panelInventory.Controls.Add(this.lblDestinationInventoryCut);
            this.panelInventory.Controls.Add(this.lblSourceInventoryCut);
            this.panelInventory.Controls.Add(this.lblProcessCutStation);
            this.panelInventory.Controls.Add(this.ultraLabel38);
            this.panelInventory.Controls.Add(this.lblCutStationInventory);
            this.panelInventory.Controls.Add(this.cbDefaultSort);
            this.panelInventory.Controls.Add(this.lblDefaultSort);
            this.panelInventory.Controls.Add(this.ultraLabel24);
            this.panelInventory.Controls.Add(this.lblInventoryList);
            this.panelInventory.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelInventory.Location = new System.Drawing.Point(0, 0);
            this.panelInventory.Name = "panelInventory";
            this.panelInventory.Size = new System.Drawing.Size(688, 650);
            this.panelInventory.TabIndex = 0;
            // 
            // cbAlternateOutputLocationShip
            // 
            this.cbAlternateOutputLocationShip.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem85.DataValue = "Raw";
            valueListItem85.DisplayText = "Raw";
            valueListItem86.DataValue = "Infeed";
            valueListItem86.DisplayText = "Infeed";
            valueListItem87.DataValue = "Drops";
            valueListItem87.DisplayText = "Drops";
            valueListItem88.DataValue = "BPOutfeed";
            valueListItem88.DisplayText = "BP Outfeed";
            valueListItem89.DataValue = "CutPieces";
            valueListItem89.DisplayText = "Cut Pieces";
            valueListItem90.DataValue = "PrepullOutfeed";
            valueListItem90.DisplayText = "Prepull Outfeed";
            this.cbAlternateOutputLocationShip.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem85,
            valueListItem86,
            valueListItem87,
            valueListItem88,
            valueListItem89,
            valueListItem90});
            this.cbAlternateOutputLocationShip.Location = new System.Drawing.Point(494, 296);
            this.cbAlternateOutputLocationShip.Margin = new System.Windows.Forms.Padding(5);
            this.cbAlternateOutputLocationShip.Name = "cbAlternateOutputLocationShip";
            this.cbAlternateOutputLocationShip.Size = new System.Drawing.Size(150, 21);
            this.cbAlternateOutputLocationShip.TabIndex = 53;
            // 
            // cbOutputLocationShip
            // 
            this.cbOutputLocationShip.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem91.DataValue = "Raw";
            valueListItem91.DisplayText = "Raw";
            valueListItem92.DataValue = "Infeed";
            valueListItem92.DisplayText = "Infeed";
            valueListItem93.DataValue = "Drops";
            valueListItem93.DisplayText = "Drops";
            valueListItem94.DataValue = "BPOutfeed";
            valueListItem94.DisplayText = "BPOutfeed";
            valueListItem95.DataValue = "CutPieces";
            valueListItem95.DisplayText = "CutPieces";
            valueListItem96.DataValue = "PrepullOutfeed";
            valueListItem96.DisplayText = "PrepullOutfeed";
            this.cbOutputLocationShip.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem91,
            valueListItem92,
            valueListItem93,
            valueListItem94,
            valueListItem95,
            valueListItem96});
            this.cbOutputLocationShip.Location = new System.Drawing.Point(494, 267);
            this.cbOutputLocationShip.Margin = new System.Windows.Forms.Padding(5);
            this.cbOutputLocationShip.Name = "cbOutputLocationShip";
            this.cbOutputLocationShip.Size = new System.Drawing.Size(150, 21);
            this.cbOutputLocationShip.TabIndex = 52;
            // 
            // cntrlOutputLocationShippingInventory
            // 
            this.cntrlOutputLocationShippingInventory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.cntrlOutputLocationShippingInventory.Location = new System.Drawing.Point(37, 440);
            this.cntrlOutputLocationShippingInventory.Name = "cntrlOutputLocationShippingInventory";
            this.cntrlOutputLocationShippingInventory.Size = new System.Drawing.Size(152, 169);
            this.cntrlOutputLocationShippingInventory.TabIndex = 49;
            this.cntrlOutputLocationShippingInventory.Visible = false;
            // 
            // cntrlOutputLocationCutStation
            // 
            this.cntrlOutputLocationCutStation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.cntrlOutputLocationCutStation.Location = new System.Drawing.Point(404, 440);
            this.cntrlOutputLocationCutStation.Name = "cntrlOutputLocationCutStation";
            this.cntrlOutputLocationCutStation.Size = new System.Drawing.Size(152, 169);
            this.cntrlOutputLocationCutStation.TabIndex = 48;
            this.cntrlOutputLocationCutStation.Visible = false;
            // 
            // cbSourceShipping
            // 
            this.cbSourceShipping.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem97.DataValue = "Inventory";
            valueListItem97.DisplayText = "Inventory";
            this.cbSourceShipping.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem97});
            this.cbSourceShipping.Location = new System.Drawing.Point(174, 267);
            this.cbSourceShipping.Margin = new System.Windows.Forms.Padding(5);
            this.cbSourceShipping.Name = "cbSourceShipping";
            this.cbSourceShipping.Size = new System.Drawing.Size(144, 21);
            this.cbSourceShipping.TabIndex = 45;
            // 
            // cbSourceCut
            // 
            this.cbSourceCut.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem98.DataValue = "Inventory";
            valueListItem98.DisplayText = "Inventory";
            this.cbSourceCut.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem98});
            this.cbSourceCut.Location = new System.Drawing.Point(174, 135);
            this.cbSourceCut.Margin = new System.Windows.Forms.Padding(5);
            this.cbSourceCut.Name = "cbSourceCut";
            this.cbSourceCut.Size = new System.Drawing.Size(144, 21);
            this.cbSourceCut.TabIndex = 44;
            // 
            // cbProcessShipping
            // 
            this.cbProcessShipping.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem99.DataValue = "Ship";
            valueListItem99.DisplayText = "Ship";
            this.cbProcessShipping.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem99});
            this.cbProcessShipping.Location = new System.Drawing.Point(174, 238);
            this.cbProcessShipping.Margin = new System.Windows.Forms.Padding(5);
            this.cbProcessShipping.Name = "cbProcessShipping";
            this.cbProcessShipping.Size = new System.Drawing.Size(144, 21);
            this.cbProcessShipping.TabIndex = 42;
            // 
            // cbProcessCut
            // 
            this.cbProcessCut.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem100.DataValue = "Cut";
            valueListItem100.DisplayText = "Cut";
            this.cbProcessCut.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem100});
            this.cbProcessCut.Location = new System.Drawing.Point(174, 106);
            this.cbProcessCut.Margin = new System.Windows.Forms.Padding(5);
            this.cbProcessCut.Name = "cbProcessCut";
            this.cbProcessCut.Size = new System.Drawing.Size(144, 21);
            this.cbProcessCut.TabIndex = 41;
            // 
            // cbDestinationShippingInventory
            // 
            this.cbDestinationShippingInventory.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem101.DataValue = "Inventory";
            valueListItem101.DisplayText = "Inventory";
            this.cbDestinationShippingInventory.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem101});
            this.cbDestinationShippingInventory.Location = new System.Drawing.Point(174, 296);
            this.cbDestinationShippingInventory.Margin = new System.Windows.Forms.Padding(5);
            this.cbDestinationShippingInventory.Name = "cbDestinationShippingInventory";
            this.cbDestinationShippingInventory.Size = new System.Drawing.Size(144, 21);
            this.cbDestinationShippingInventory.TabIndex = 40;
            // 
            // cbDestinationCutInventory
            // 
            this.cbDestinationCutInventory.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem102.DataValue = "Inventory";
            valueListItem102.DisplayText = "Inventory";
            this.cbDestinationCutInventory.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem102});
            this.cbDestinationCutInventory.Location = new System.Drawing.Point(174, 164);
            this.cbDestinationCutInventory.Margin = new System.Windows.Forms.Padding(5);
            this.cbDestinationCutInventory.Name = "cbDestinationCutInventory";
            this.cbDestinationCutInventory.Size = new System.Drawing.Size(144, 21);
            this.cbDestinationCutInventory.TabIndex = 39;
            // 
            // cntrlShipListView
            // 
            this.cntrlShipListView.BackColor = System.Drawing.SystemColors.Control;
            this.cntrlShipListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.cntrlShipListView.Location = new System.Drawing.Point(118, 324);
            this.cntrlShipListView.Name = "cntrlShipListView";
            this.cntrlShipListView.Size = new System.Drawing.Size(152, 168);
            this.cntrlShipListView.TabIndex = 38;
            this.cntrlShipListView.Visible = false;
            // 
            // cntrlCutListView
            // 
            this.cntrlCutListView.BackColor = System.Drawing.SystemColors.Control;
            this.cntrlCutListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.cntrlCutListView.Location = new System.Drawing.Point(384, 325);
            this.cntrlCutListView.Name = "cntrlCutListView";
            this.cntrlCutListView.Size = new System.Drawing.Size(152, 169);
            this.cntrlCutListView.TabIndex = 37;
            this.cntrlCutListView.Visible = false;
            // 
            // ultraLabel25
            // 
            appearance211.BackColor = System.Drawing.Color.Gray;
            appearance211.BackColor2 = System.Drawing.Color.Silver;
            appearance211.TextHAlignAsString = "Center";
            appearance211.TextVAlignAsString = "Middle";
            this.ultraLabel25.Appearance = appearance211;
            this.ultraLabel25.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel25.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel25.Location = new System.Drawing.Point(131, 219);
            this.ultraLabel25.Name = "ultraLabel25";
            this.ultraLabel25.Size = new System.Drawing.Size(533, 1);
            this.ultraLabel25.TabIndex = 36;
            this.ultraLabel25.Text = "ultraLabel1";
            // 
            // txtInputLocationShippingInventory
            // 
            appearance212.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.txtInputLocationShippingInventory.Appearance = appearance212;
            dropDownEditorButton4.Control = this.cntrlInputLocationShipping;
            dropDownEditorButton4.Text = "...";
            this.txtInputLocationShippingInventory.ButtonsRight.Add(dropDownEditorButton4);
            this.txtInputLocationShippingInventory.Location = new System.Drawing.Point(494, 238);
            this.txtInputLocationShippingInventory.Name = "txtInputLocationShippingInventory";
            this.txtInputLocationShippingInventory.ReadOnly = true;
            this.txtInputLocationShippingInventory.Size = new System.Drawing.Size(150, 21);
            this.txtInputLocationShippingInventory.TabIndex = 27;
            // 
            // lblAlternateLocationShipping
            // 
            appearance213.TextHAlignAsString = "Left";
            appearance213.TextVAlignAsString = "Middle";
            this.lblAlternateLocationShipping.Appearance = appearance213;
            this.lblAlternateLocationShipping.Location = new System.Drawing.Point(357, 295);
            this.lblAlternateLocationShipping.Name = "lblAlternateLocationShipping";
            this.lblAlternateLocationShipping.Size = new System.Drawing.Size(144, 23);
            this.lblAlternateLocationShipping.TabIndex = 24;
            this.lblAlternateLocationShipping.Text = "Alternate Output Location";
            // 
            // lblOutputLocationShipping
            // 
            appearance214.TextHAlignAsString = "Left";
            appearance214.TextVAlignAsString = "Middle";
            this.lblOutputLocationShipping.Appearance = appearance214;
            this.lblOutputLocationShipping.Location = new System.Drawing.Point(357, 266);
            this.lblOutputLocationShipping.Name = "lblOutputLocationShipping";
            this.lblOutputLocationShipping.Size = new System.Drawing.Size(120, 23);
            this.lblOutputLocationShipping.TabIndex = 25;
            this.lblOutputLocationShipping.Text = "Output Location";
            // 
            // lblInputLocationShipping
            // 
            appearance215.TextHAlignAsString = "Left";
            appearance215.TextVAlignAsString = "Middle";
            this.lblInputLocationShipping.Appearance = appearance215;
            this.lblInputLocationShipping.Location = new System.Drawing.Point(357, 237);
            this.lblInputLocationShipping.Name = "lblInputLocationShipping";
            this.lblInputLocationShipping.Size = new System.Drawing.Size(120, 23);
            this.lblInputLocationShipping.TabIndex = 26;
            this.lblInputLocationShipping.Text = "Input Location";
            // 
            // lblDestinationInventory
            // 
            appearance216.TextHAlignAsString = "Left";
            appearance216.TextVAlignAsString = "Middle";
            this.lblDestinationInventory.Appearance = appearance216;
            this.lblDestinationInventory.Location = new System.Drawing.Point(37, 295);
            this.lblDestinationInventory.Name = "lblDestinationInventory";
            this.lblDestinationInventory.Size = new System.Drawing.Size(120, 23);
            this.lblDestinationInventory.TabIndex = 22;
            this.lblDestinationInventory.Text = "Destination Inventory";
            // 
            // lblSourceInventoryShipping
            // 
            appearance217.TextHAlignAsString = "Left";
            appearance217.TextVAlignAsString = "Middle";
            this.lblSourceInventoryShipping.Appearance = appearance217;
            this.lblSourceInventoryShipping.Location = new System.Drawing.Point(37, 266);
            this.lblSourceInventoryShipping.Name = "lblSourceInventoryShipping";
            this.lblSourceInventoryShipping.Size = new System.Drawing.Size(120, 23);
            this.lblSourceInventoryShipping.TabIndex = 22;
            this.lblSourceInventoryShipping.Text = "Source Inventory";
            // 
            // lblProcessShipping
            // 
            appearance218.TextHAlignAsString = "Left";
            appearance218.TextVAlignAsString = "Middle";
            this.lblProcessShipping.Appearance = appearance218;
            this.lblProcessShipping.Location = new System.Drawing.Point(37, 237);
            this.lblProcessShipping.Name = "lblProcessShipping";
            this.lblProcessShipping.Size = new System.Drawing.Size(120, 23);
            this.lblProcessShipping.TabIndex = 22;
            this.lblProcessShipping.Text = "Process";
            // 
            // lblShippingInventory
            // 
            appearance219.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance219.TextHAlignAsString = "Left";
            appearance219.TextVAlignAsString = "Middle";
            this.lblShippingInventory.Appearance = appearance219;
            this.lblShippingInventory.Location = new System.Drawing.Point(17, 206);
            this.lblShippingInventory.Name = "lblShippingInventory";
            this.lblShippingInventory.Size = new System.Drawing.Size(102, 23);
            this.lblShippingInventory.TabIndex = 20;
            this.lblShippingInventory.Text = "Shipping Inventory";
            // 
            // lblDestinationInventoryCut
            // 
            appearance220.TextHAlignAsString = "Left";
            appearance220.TextVAlignAsString = "Middle";
            this.lblDestinationInventoryCut.Appearance = appearance220;
            this.lblDestinationInventoryCut.Location = new System.Drawing.Point(37, 163);
            this.lblDestinationInventoryCut.Name = "lblDestinationInventoryCut";
            this.lblDestinationInventoryCut.Size = new System.Drawing.Size(120, 23);
            this.lblDestinationInventoryCut.TabIndex = 18;
            this.lblDestinationInventoryCut.Text = "Destination Inventory";
            // 
            // lblSourceInventoryCut
            // 
            appearance221.TextHAlignAsString = "Left";
            appearance221.TextVAlignAsString = "Middle";
            this.lblSourceInventoryCut.Appearance = appearance221;
            this.lblSourceInventoryCut.Location = new System.Drawing.Point(37, 134);
            this.lblSourceInventoryCut.Name = "lblSourceInventoryCut";
            this.lblSourceInventoryCut.Size = new System.Drawing.Size(120, 23);
            this.lblSourceInventoryCut.TabIndex = 18;
            this.lblSourceInventoryCut.Text = "Source Inventory";
            // 
            // lblProcessCutStation
            // 
            appearance222.TextHAlignAsString = "Left";
            appearance222.TextVAlignAsString = "Middle";
            this.lblProcessCutStation.Appearance = appearance222;
            this.lblProcessCutStation.Location = new System.Drawing.Point(37, 105);
            this.lblProcessCutStation.Name = "lblProcessCutStation";
            this.lblProcessCutStation.Size = new System.Drawing.Size(120, 23);
            this.lblProcessCutStation.TabIndex = 18;
            this.lblProcessCutStation.Text = "Process";
            // 
            // ultraLabel38
            // 
            appearance223.BackColor = System.Drawing.Color.Gray;
            appearance223.BackColor2 = System.Drawing.Color.Silver;
            appearance223.TextHAlignAsString = "Center";
            appearance223.TextVAlignAsString = "Middle";
            this.ultraLabel38.Appearance = appearance223;
            this.ultraLabel38.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel38.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel38.Location = new System.Drawing.Point(139, 89);
            this.ultraLabel38.Name = "ultraLabel38";
            this.ultraLabel38.Size = new System.Drawing.Size(525, 1);
            this.ultraLabel38.TabIndex = 17;
            this.ultraLabel38.Text = "ultraLabel1";
            // 
            // lblCutStationInventory
            // 
            appearance224.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance224.TextHAlignAsString = "Left";
            appearance224.TextVAlignAsString = "Middle";
            this.lblCutStationInventory.Appearance = appearance224;
            this.lblCutStationInventory.Location = new System.Drawing.Point(17, 76);
            this.lblCutStationInventory.Name = "lblCutStationInventory";
            this.lblCutStationInventory.Size = new System.Drawing.Size(118, 23);
            this.lblCutStationInventory.TabIndex = 16;
            this.lblCutStationInventory.Text = "Cut Station Inventory";
            // 
            // cbDefaultSort
            // 
            this.cbDefaultSort.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem103.DataValue = "Ascending";
            valueListItem103.DisplayText = "Ascending";
            valueListItem104.DataValue = "Descending";
            valueListItem104.DisplayText = "Descending";
            this.cbDefaultSort.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem103,
            valueListItem104});
            this.cbDefaultSort.Location = new System.Drawing.Point(174, 48);
            this.cbDefaultSort.Margin = new System.Windows.Forms.Padding(5);
            this.cbDefaultSort.Name = "cbDefaultSort";
            this.cbDefaultSort.Size = new System.Drawing.Size(144, 21);
            this.cbDefaultSort.TabIndex = 11;
            // 
            // lblDefaultSort
            // 
            appearance225.TextHAlignAsString = "Left";
            appearance225.TextVAlignAsString = "Middle";
            this.lblDefaultSort.Appearance = appearance225;
            this.lblDefaultSort.Location = new System.Drawing.Point(37, 46);
            this.lblDefaultSort.Name = "lblDefaultSort";
            this.lblDefaultSort.Size = new System.Drawing.Size(120, 23);
            this.lblDefaultSort.TabIndex = 10;
            this.lblDefaultSort.Text = "Default Sort";
            // 
            // ultraLabel24
            // 
            appearance226.BackColor = System.Drawing.Color.Gray;
            appearance226.BackColor2 = System.Drawing.Color.Silver;
            appearance226.TextHAlignAsString = "Center";
            appearance226.TextVAlignAsString = "Middle";
            this.ultraLabel24.Appearance = appearance226;
            this.ultraLabel24.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel24.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel24.Location = new System.Drawing.Point(101, 29);
            this.ultraLabel24.Name = "ultraLabel24";
            this.ultraLabel24.Size = new System.Drawing.Size(563, 1);
            this.ultraLabel24.TabIndex = 9;
            this.ultraLabel24.Text = "ultraLabel1";
            // 
            // lblInventoryList
            // 
            appearance227.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance227.TextHAlignAsString = "Left";
            appearance227.TextVAlignAsString = "Middle";
            this.lblInventoryList.Appearance = appearance227;
            this.lblInventoryList.Location = new System.Drawing.Point(17, 17);
            this.lblInventoryList.Name = "lblInventoryList";
            this.lblInventoryList.Size = new System.Drawing.Size(102, 23);
            this.lblInventoryList.TabIndex = 8;
            this.lblInventoryList.Text = "Inventory List";
            // 
            // ultraTabPageControl5
            // 
            this.ultraTabPageControl5.Controls.Add(this.lblFirstDayofWeek);
            this.ultraTabPageControl5.Controls.Add(this.cbFirstDayofWeek);
            this.ultraTabPageControl5.Controls.Add(this.ckbxEnableMon);
            this.ultraTabPageControl5.Controls.Add(this.ckbxEnableTue);
            this.ultraTabPageControl5.Controls.Add(this.ckbxEnableWed);
            this.ultraTabPageControl5.Controls.Add(this.ckbxEnableThu);
            this.ultraTabPageControl5.Controls.Add(this.ckbxEnableFri);
            this.ultraTabPageControl5.Controls.Add(this.ckbxEnableSat);
            this.ultraTabPageControl5.Controls.Add(this.ckbxEnableSun);
            this.ultraTabPageControl5.Controls.Add(this.ultraLabel78);
            this.ultraTabPageControl5.Controls.Add(this.lblCalendarWorkWeek);
            this.ultraTabPageControl5.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl5.Name = "ultraTabPageControl5";
            this.ultraTabPageControl5.Size = new System.Drawing.Size(688, 650);
            // 
            // lblFirstDayofWeek
            // 
            appearance228.BackColor = System.Drawing.Color.Transparent;
            appearance228.ForeColor = System.Drawing.SystemColors.MenuText;
            appearance228.TextHAlignAsString = "Left";
            appearance228.TextVAlignAsString = "Middle";
            this.lblFirstDayofWeek.Appearance = appearance228;
            this.lblFirstDayofWeek.Location = new System.Drawing.Point(43, 77);
            this.lblFirstDayofWeek.Name = "lblFirstDayofWeek";
            this.lblFirstDayofWeek.Size = new System.Drawing.Size(118, 23);
            this.lblFirstDayofWeek.TabIndex = 37;
            this.lblFirstDayofWeek.Text = "First Day of Week";
            // 
            // cbFirstDayofWeek
            // 
            this.cbFirstDayofWeek.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbFirstDayofWeek.Location = new System.Drawing.Point(169, 78);
            this.cbFirstDayofWeek.Margin = new System.Windows.Forms.Padding(5);
            this.cbFirstDayofWeek.Name = "cbFirstDayofWeek";
            this.cbFirstDayofWeek.Size = new System.Drawing.Size(144, 21);
            this.cbFirstDayofWeek.TabIndex = 36;
            // 
            // ckbxEnableMon
            // 
            this.ckbxEnableMon.BackColor = System.Drawing.Color.Transparent;
            this.ckbxEnableMon.BackColorInternal = System.Drawing.Color.Transparent;
            this.ckbxEnableMon.Checked = true;
            this.ckbxEnableMon.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ckbxEnableMon.Location = new System.Drawing.Point(102, 50);
            this.ckbxEnableMon.Name = "ckbxEnableMon";
            this.ckbxEnableMon.Size = new System.Drawing.Size(53, 20);
            this.ckbxEnableMon.TabIndex = 35;
            this.ckbxEnableMon.Text = "Mon";
            // 
            // ckbxEnableTue
            // 
            this.ckbxEnableTue.BackColor = System.Drawing.Color.Transparent;
            this.ckbxEnableTue.BackColorInternal = System.Drawing.Color.Transparent;
            this.ckbxEnableTue.Checked = true;
            this.ckbxEnableTue.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ckbxEnableTue.Location = new System.Drawing.Point(161, 50);
            this.ckbxEnableTue.Name = "ckbxEnableTue";
            this.ckbxEnableTue.Size = new System.Drawing.Size(53, 20);
            this.ckbxEnableTue.TabIndex = 34;
            this.ckbxEnableTue.Text = "Tue";
            // 
            // ckbxEnableWed
            // 
            this.ckbxEnableWed.BackColor = System.Drawing.Color.Transparent;
            this.ckbxEnableWed.BackColorInternal = System.Drawing.Color.Transparent;
            this.ckbxEnableWed.Checked = true;
            this.ckbxEnableWed.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ckbxEnableWed.Location = new System.Drawing.Point(220, 50);
            this.ckbxEnableWed.Name = "ckbxEnableWed";
            this.ckbxEnableWed.Size = new System.Drawing.Size(53, 20);
            this.ckbxEnableWed.TabIndex = 33;
            this.ckbxEnableWed.Text = "Wed";
            // 
            // ckbxEnableThu
            // 
            this.ckbxEnableThu.BackColor = System.Drawing.Color.Transparent;
            this.ckbxEnableThu.BackColorInternal = System.Drawing.Color.Transparent;
            this.ckbxEnableThu.Checked = true;
            this.ckbxEnableThu.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ckbxEnableThu.Location = new System.Drawing.Point(279, 50);
            this.ckbxEnableThu.Name = "ckbxEnableThu";
            this.ckbxEnableThu.Size = new System.Drawing.Size(53, 20);
            this.ckbxEnableThu.TabIndex = 32;
            this.ckbxEnableThu.Text = "Thu";
            // 
            // ckbxEnableFri
            // 
            this.ckbxEnableFri.BackColor = System.Drawing.Color.Transparent;
            this.ckbxEnableFri.BackColorInternal = System.Drawing.Color.Transparent;
            this.ckbxEnableFri.Checked = true;
            this.ckbxEnableFri.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ckbxEnableFri.Location = new System.Drawing.Point(338, 50);
            this.ckbxEnableFri.Name = "ckbxEnableFri";
            this.ckbxEnableFri.Size = new System.Drawing.Size(53, 20);
            this.ckbxEnableFri.TabIndex = 31;
            this.ckbxEnableFri.Text = "Fri";
            // 
            // ckbxEnableSat
            // 
            this.ckbxEnableSat.BackColor = System.Drawing.Color.Transparent;
            this.ckbxEnableSat.BackColorInternal = System.Drawing.Color.Transparent;
            this.ckbxEnableSat.Location = new System.Drawing.Point(397, 50);
            this.ckbxEnableSat.Name = "ckbxEnableSat";
            this.ckbxEnableSat.Size = new System.Drawing.Size(53, 20);
            this.ckbxEnableSat.TabIndex = 30;
            this.ckbxEnableSat.Text = "Sat";
            // 
            // ckbxEnableSun
            // 
            this.ckbxEnableSun.BackColor = System.Drawing.Color.Transparent;
            this.ckbxEnableSun.BackColorInternal = System.Drawing.Color.Transparent;
            this.ckbxEnableSun.Location = new System.Drawing.Point(43, 50);
            this.ckbxEnableSun.Name = "ckbxEnableSun";
            this.ckbxEnableSun.Size = new System.Drawing.Size(53, 20);
            this.ckbxEnableSun.TabIndex = 29;
            this.ckbxEnableSun.Text = "Sun";
            // 
            // ultraLabel78
            // 
            appearance229.BackColor = System.Drawing.Color.Gray;
            appearance229.BackColor2 = System.Drawing.Color.Silver;
            appearance229.TextHAlignAsString = "Center";
            appearance229.TextVAlignAsString = "Middle";
            this.ultraLabel78.Appearance = appearance229;
            this.ultraLabel78.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel78.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel78.Location = new System.Drawing.Point(139, 34);
            this.ultraLabel78.Name = "ultraLabel78";
            this.ultraLabel78.Size = new System.Drawing.Size(525, 1);
            this.ultraLabel78.TabIndex = 18;
            this.ultraLabel78.Text = "ultraLabel1";
            // 
            // lblCalendarWorkWeek
            // 
            appearance230.BackColor = System.Drawing.Color.Transparent;
            appearance230.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance230.TextHAlignAsString = "Left";
            appearance230.TextVAlignAsString = "Middle";
            this.lblCalendarWorkWeek.Appearance = appearance230;
            this.lblCalendarWorkWeek.Location = new System.Drawing.Point(15, 21);
            this.lblCalendarWorkWeek.Name = "lblCalendarWorkWeek";
            this.lblCalendarWorkWeek.Size = new System.Drawing.Size(118, 23);
            this.lblCalendarWorkWeek.TabIndex = 17;
            this.lblCalendarWorkWeek.Text = "Calendar Work Week";
            // 
            // ultraTabPageControl8
            // 
            this.ultraTabPageControl8.Controls.Add(this.panelReports);
            this.ultraTabPageControl8.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl8.Name = "ultraTabPageControl8";
            this.ultraTabPageControl8.Size = new System.Drawing.Size(688, 650);
            // 
            // panelReports
            // 
            this.panelReports.BackColor = System.Drawing.Color.White;
            this.panelReports.Controls.Add(this.cntrlLocationsInventorySummary);
            this.panelReports.Controls.Add(this.cntrlLocationsInventoryReport);
            this.panelReports.Controls.Add(this.txtLocationsInventorySummary);
            this.panelReports.Controls.Add(this.txtLocationsInventoryReport);
            this.panelReports.Controls.Add(this.ckbxShowDescriptionConfigReport);
            this.panelReports.Controls.Add(this.ckbxEnableProductReconciliation);
            this.panelReports.Controls.Add(this.txtLengthofSortsProduction);
            this.panelReports.Controls.Add(this.lblLengthShortsProduction);
            this.panelReports.Controls.Add(this.lblLocationsInventorySummary);
            this.panelReports.Controls.Add(this.lblLocationsInventoryReport);
            this.panelReports.Controls.Add(this.ultraLabel55);
            this.panelReports.Controls.Add(this.lblSettingsRports);
            this.panelReports.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelReports.Location = new System.Drawing.Point(0, 0);
            this.panelReports.Name = "panelReports";
            this.panelReports.Size = new System.Drawing.Size(688, 650);
            this.panelReports.TabIndex = 0;
            // 
            // txtLocationsInventorySummary
            // 
            appearance231.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.txtLocationsInventorySummary.Appearance = appearance231;
            dropDownEditorButton5.Control = this.cntrlLocationsInventorySummary;
            dropDownEditorButton5.Text = "...";
            this.txtLocationsInventorySummary.ButtonsRight.Add(dropDownEditorButton5);
            this.txtLocationsInventorySummary.Location = new System.Drawing.Point(281, 75);
            this.txtLocationsInventorySummary.Name = "txtLocationsInventorySummary";
            this.txtLocationsInventorySummary.ReadOnly = true;
            this.txtLocationsInventorySummary.Size = new System.Drawing.Size(284, 21);
            this.txtLocationsInventorySummary.TabIndex = 40;
            // 
            // txtLocationsInventoryReport
            // 
            appearance232.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.txtLocationsInventoryReport.Appearance = appearance232;
            dropDownEditorButton6.Control = this.cntrlLocationsInventoryReport;
            dropDownEditorButton6.Text = "...";
            this.txtLocationsInventoryReport.ButtonsRight.Add(dropDownEditorButton6);
            this.txtLocationsInventoryReport.Location = new System.Drawing.Point(281, 46);
            this.txtLocationsInventoryReport.Name = "txtLocationsInventoryReport";
            this.txtLocationsInventoryReport.ReadOnly = true;
            this.txtLocationsInventoryReport.Size = new System.Drawing.Size(284, 21);
            this.txtLocationsInventoryReport.TabIndex = 39;
            // 
            // ckbxShowDescriptionConfigReport
            // 
            this.ckbxShowDescriptionConfigReport.Location = new System.Drawing.Point(23, 159);
            this.ckbxShowDescriptionConfigReport.Name = "ckbxShowDescriptionConfigReport";
            this.ckbxShowDescriptionConfigReport.Size = new System.Drawing.Size(284, 20);
            this.ckbxShowDescriptionConfigReport.TabIndex = 29;
            this.ckbxShowDescriptionConfigReport.Text = "Show Descriptions in Configuration Report";
            this.ckbxShowDescriptionConfigReport.Visible = false;
            // 
            // ckbxEnableProductReconciliation
            // 
            this.ckbxEnableProductReconciliation.Location = new System.Drawing.Point(23, 133);
            this.ckbxEnableProductReconciliation.Name = "ckbxEnableProductReconciliation";
            this.ckbxEnableProductReconciliation.Size = new System.Drawing.Size(284, 20);
            this.ckbxEnableProductReconciliation.TabIndex = 28;
            this.ckbxEnableProductReconciliation.Text = "Product Reconciliation Report";
            // 
            // txtLengthofSortsProduction
            // 
            this.txtLengthofSortsProduction.Location = new System.Drawing.Point(281, 105);
            this.txtLengthofSortsProduction.Name = "txtLengthofSortsProduction";
            this.txtLengthofSortsProduction.Size = new System.Drawing.Size(104, 21);
            this.txtLengthofSortsProduction.TabIndex = 27;
            this.txtLengthofSortsProduction.Leave += new System.EventHandler(this.txtLengthofSortsProduction_Leave);
            // 
            // lblLengthShortsProduction
            // 
            appearance233.TextHAlignAsString = "Left";
            appearance233.TextVAlignAsString = "Middle";
            this.lblLengthShortsProduction.Appearance = appearance233;
            this.lblLengthShortsProduction.Location = new System.Drawing.Point(21, 104);
            this.lblLengthShortsProduction.Name = "lblLengthShortsProduction";
            this.lblLengthShortsProduction.Size = new System.Drawing.Size(257, 23);
            this.lblLengthShortsProduction.TabIndex = 25;
            this.lblLengthShortsProduction.Text = "Length of Shorts for Production History Report (ft)";
            // 
            // lblLocationsInventorySummary
            // 
            appearance234.TextHAlignAsString = "Left";
            appearance234.TextVAlignAsString = "Middle";
            this.lblLocationsInventorySummary.Appearance = appearance234;
            this.lblLocationsInventorySummary.Location = new System.Drawing.Point(21, 75);
            this.lblLocationsInventorySummary.Name = "lblLocationsInventorySummary";
            this.lblLocationsInventorySummary.Size = new System.Drawing.Size(216, 23);
            this.lblLocationsInventorySummary.TabIndex = 20;
            this.lblLocationsInventorySummary.Text = "Locations for Inventory Summary";
            // 
            // lblLocationsInventoryReport
            // 
            appearance235.TextHAlignAsString = "Left";
            appearance235.TextVAlignAsString = "Middle";
            this.lblLocationsInventoryReport.Appearance = appearance235;
            this.lblLocationsInventoryReport.Location = new System.Drawing.Point(21, 46);
            this.lblLocationsInventoryReport.Name = "lblLocationsInventoryReport";
            this.lblLocationsInventoryReport.Size = new System.Drawing.Size(216, 23);
            this.lblLocationsInventoryReport.TabIndex = 21;
            this.lblLocationsInventoryReport.Text = "Locations for Inventory Report";
            // 
            // ultraLabel55
            // 
            appearance236.BackColor = System.Drawing.Color.Gray;
            appearance236.BackColor2 = System.Drawing.Color.Silver;
            appearance236.TextHAlignAsString = "Center";
            appearance236.TextVAlignAsString = "Middle";
            this.ultraLabel55.Appearance = appearance236;
            this.ultraLabel55.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel55.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel55.Location = new System.Drawing.Point(75, 29);
            this.ultraLabel55.Name = "ultraLabel55";
            this.ultraLabel55.Size = new System.Drawing.Size(593, 1);
            this.ultraLabel55.TabIndex = 11;
            this.ultraLabel55.Text = "ultraLabel1";
            // 
            // lblSettingsRports
            // 
            appearance237.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance237.TextHAlignAsString = "Left";
            appearance237.TextVAlignAsString = "Middle";
            this.lblSettingsRports.Appearance = appearance237;
            this.lblSettingsRports.Location = new System.Drawing.Point(21, 17);
            this.lblSettingsRports.Name = "lblSettingsRports";
            this.lblSettingsRports.Size = new System.Drawing.Size(48, 23);
            this.lblSettingsRports.TabIndex = 10;
            this.lblSettingsRports.Text = "Settings";
            // 
            // ultraTabPageControl9
            // 
            this.ultraTabPageControl9.Controls.Add(this.panelLogging);
            this.ultraTabPageControl9.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl9.Name = "ultraTabPageControl9";
            this.ultraTabPageControl9.Size = new System.Drawing.Size(688, 650);
            // 
            // panelLogging
            // 
            this.panelLogging.BackColor = System.Drawing.Color.White;
            this.panelLogging.Controls.Add(this.btnLogCollision);
            this.panelLogging.Controls.Add(this.btnBrowseOptimizer);
            this.panelLogging.Controls.Add(this.txtLogDirectoryLabelCollision);
            this.panelLogging.Controls.Add(this.lblLogDirectoryLabelCollision);
            this.panelLogging.Controls.Add(this.ckbxUseSawFileDirectoryLabel);
            this.panelLogging.Controls.Add(this.ckbxEnableExtendedLoggingLabelCollision);
            this.panelLogging.Controls.Add(this.ckbxEnableThisLoggingLabelCollision);
            this.panelLogging.Controls.Add(this.ultraLabel59);
            this.panelLogging.Controls.Add(this.lblLabelCollisionLogging);
            this.panelLogging.Controls.Add(this.txtLogDirectoryOptimizer);
            this.panelLogging.Controls.Add(this.lblLogDirectoryOptimizer);
            this.panelLogging.Controls.Add(this.ckbxUseSawFileDirectory);
            this.panelLogging.Controls.Add(this.ckbxEnableExtendedLogging);
            this.panelLogging.Controls.Add(this.ckbxEnableThisLog);
            this.panelLogging.Controls.Add(this.ultraLabel56);
            this.panelLogging.Controls.Add(this.lblOptimizerLogging);
            this.panelLogging.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelLogging.Location = new System.Drawing.Point(0, 0);
            this.panelLogging.Name = "panelLogging";
            this.panelLogging.Size = new System.Drawing.Size(688, 650);
            this.panelLogging.TabIndex = 0;
            // 
            // btnLogCollision
            // 
            this.btnLogCollision.Location = new System.Drawing.Point(425, 287);
            this.btnLogCollision.Name = "btnLogCollision";
            this.btnLogCollision.Size = new System.Drawing.Size(26, 23);
            this.btnLogCollision.TabIndex = 47;
            this.btnLogCollision.Text = "...";
            this.btnLogCollision.Click += new System.EventHandler(this.btnLogCollision_Click);
            // 
            // btnBrowseOptimizer
            // 
            this.btnBrowseOptimizer.Location = new System.Drawing.Point(426, 122);
            this.btnBrowseOptimizer.Name = "btnBrowseOptimizer";
            this.btnBrowseOptimizer.Size = new System.Drawing.Size(25, 23);
            this.btnBrowseOptimizer.TabIndex = 47;
            this.btnBrowseOptimizer.Text = "...";
            this.btnBrowseOptimizer.Click += new System.EventHandler(this.btnBrowseOptimizer_Click);
            // 
            // txtLogDirectoryLabelCollision
            // 
            this.txtLogDirectoryLabelCollision.Location = new System.Drawing.Point(136, 288);
            this.txtLogDirectoryLabelCollision.Name = "txtLogDirectoryLabelCollision";
            this.txtLogDirectoryLabelCollision.ReadOnly = true;
            this.txtLogDirectoryLabelCollision.Size = new System.Drawing.Size(284, 21);
            this.txtLogDirectoryLabelCollision.TabIndex = 46;
            // 
            // lblLogDirectoryLabelCollision
            // 
            appearance238.TextHAlignAsString = "Left";
            appearance238.TextVAlignAsString = "Middle";
            this.lblLogDirectoryLabelCollision.Appearance = appearance238;
            this.lblLogDirectoryLabelCollision.Location = new System.Drawing.Point(38, 287);
            this.lblLogDirectoryLabelCollision.Name = "lblLogDirectoryLabelCollision";
            this.lblLogDirectoryLabelCollision.Size = new System.Drawing.Size(92, 23);
            this.lblLogDirectoryLabelCollision.TabIndex = 45;
            this.lblLogDirectoryLabelCollision.Text = "Log Directory";
            // 
            // ckbxUseSawFileDirectoryLabel
            // 
            this.ckbxUseSawFileDirectoryLabel.Location = new System.Drawing.Point(38, 261);
            this.ckbxUseSawFileDirectoryLabel.Name = "ckbxUseSawFileDirectoryLabel";
            this.ckbxUseSawFileDirectoryLabel.Size = new System.Drawing.Size(284, 20);
            this.ckbxUseSawFileDirectoryLabel.TabIndex = 44;
            this.ckbxUseSawFileDirectoryLabel.Text = "Use Saw File Output Directory";
            // 
            // ckbxEnableExtendedLoggingLabelCollision
            // 
            this.ckbxEnableExtendedLoggingLabelCollision.Location = new System.Drawing.Point(38, 235);
            this.ckbxEnableExtendedLoggingLabelCollision.Name = "ckbxEnableExtendedLoggingLabelCollision";
            this.ckbxEnableExtendedLoggingLabelCollision.Size = new System.Drawing.Size(284, 20);
            this.ckbxEnableExtendedLoggingLabelCollision.TabIndex = 43;
            this.ckbxEnableExtendedLoggingLabelCollision.Text = "Extended Logging ";
            // 
            // ckbxEnableThisLoggingLabelCollision
            // 
            this.ckbxEnableThisLoggingLabelCollision.Location = new System.Drawing.Point(38, 209);
            this.ckbxEnableThisLoggingLabelCollision.Name = "ckbxEnableThisLoggingLabelCollision";
            this.ckbxEnableThisLoggingLabelCollision.Size = new System.Drawing.Size(284, 20);
            this.ckbxEnableThisLoggingLabelCollision.TabIndex = 42;
            this.ckbxEnableThisLoggingLabelCollision.Text = "Enable Logging";
            // 
            // ultraLabel59
            // 
            appearance239.BackColor = System.Drawing.Color.Gray;
            appearance239.BackColor2 = System.Drawing.Color.Silver;
            appearance239.TextHAlignAsString = "Center";
            appearance239.TextVAlignAsString = "Middle";
            this.ultraLabel59.Appearance = appearance239;
            this.ultraLabel59.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel59.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel59.Location = new System.Drawing.Point(152, 193);
            this.ultraLabel59.Name = "ultraLabel59";
            this.ultraLabel59.Size = new System.Drawing.Size(513, 1);
            this.ultraLabel59.TabIndex = 41;
            this.ultraLabel59.Text = "ultraLabel1";
        }
    }
}
