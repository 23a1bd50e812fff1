/*
 * Dialog for entering new material list pieces in a grid and passing them to the presenter as a
 * DataTable. OnLoad binds a new table with Label, Product, ProductID, Quantity and Length columns
 * and puts focus on the add row at the bottom of the grid. Grid events then check each edit,
 * convert lengths to lineal feet, fill in product fields from the work item's current product
 * selection, and put an auto label marker into empty labels. Two flags link the handlers:
 * isBadCell is set when an edit is checked and used up when that cell tries to lose focus, and
 * isDirty records unsaved edits so that closing asks for confirmation. OK hands the table to the
 * presenter and closes only when the add succeeds.
 */
using System;
using System.Data;
using System.ComponentModel;
using System.Drawing;

using System.Windows.Forms;

using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;

namespace MimeRia.Modules.Design
{
    [SmartPart]
    public partial class AddPiecesView : bribeLioViewBase, IAddPiecesView
    {
        /// <summary>
        /// Set by GrdAddPieces_BeforeCellUpdate when an edit fails its check, then read and cleared
        /// by GrdAddPieces_BeforeCellDeactivate, which keeps focus on the bad cell for that one
        /// attempt.
        /// </summary>
        private bool isBadCell = false;
        /// <summary>
        /// True once any cell update starts, so AddPiecesView_FormClosing asks before discarding
        /// edits. OnLoad resets it, and BtnOK_Click sets it from the presenter's add result.
        /// </summary>
        private bool isDirty = false;

        /// <summary>
        /// Builds the controls only. The grid gets its data source in OnLoad, after the presenter
        /// has been injected.
        /// </summary>
        public AddPiecesView ()
        {
            InitializeComponent ();
        }

        /// <summary>
        /// Backing field for the injected presenter. Every handler below reaches the shared
        /// DesignWorkItem through it, so it must be set before the form loads.
        /// </summary>
        AddPiecesViewPresenter _presenter;
        /// <summary>
        /// ObjectBuilder creates a new presenter for this view through this write-only property.
        /// </summary>
        [CreateNew]
        public AddPiecesViewPresenter Presenter
        {           
                set
                {
                    // Stores the presenter and hands it this view in return, so the presenter and
                    // the view refer to each other from this point on.
                    _presenter = value;
                    _presenter.View = this;
                }         
        }

        /* Common overrides */

        protected override void OnLoad(EventArgs e)
        {
            // The presenter is told first, before the grid gets its table.
            _presenter.OnViewReady();

            // Each form load creates a new empty table, so pieces entered in an earlier session of
            // this dialog are not carried over.
            GrdAddPieces.DataSource = bribeLioUtility.CreateDataTable(new string[] { "Label", "Product", "ProductID", "Quantity", "Length" });
            (GrdAddPieces.DataSource as DataTable).Columns[0].MaxLength = 100;
            (GrdAddPieces.DataSource as DataTable).Columns[3].MaxLength = 9;
            // Binds the grid to the new table. The next step can then activate the template add
            // row that the designer places at the bottom of the grid.
            GrdAddPieces.DataBind();
            // Activating the Label cell of the template row means the first typed character starts
            // a new row rather than editing an existing one.
            GrdAddPieces.Rows.TemplateAddRow.Cells[0].Activate();
            GrdAddPieces.Select();
            // Binding and activation do not count as user edits, so the form starts out clean.
            isDirty = false;
        }


        /// <summary>
        /// If the label is the work item's auto marker, this asks the work item for a unique plot
        /// label built from the length description with its leading spaces removed. Any other
        /// label, including an empty one, is returned unchanged.
        /// </summary>
        private string CheckForAutoLabel ( string plotLabel, string lengthDescription )
        {
            if( plotLabel.Equals( DesignWorkItem.AUTO_GEN_PLOT) )
                return _presenter.DesignWorkItem.GetUniquePlotLabel( plotLabel, lengthDescription.TrimStart( new char[] { ' ' } ) );
            else
                return plotLabel;
        }

        #region UI Events and Methods
        /* UI EVENTS and Methods */

        private void BtnAvailableProducts_Click ( object sender, EventArgs e )
        {
            // The products dialog opens only when the presenter grants the lock. If the lock is
            // not granted, the click does nothing.
            if ( _presenter.GetLock () )
            {
                // Modal, so the lock is held for as long as the dialog is open and released only
                // when it closes.
                _presenter.DesignWorkItem.ShowDialog ("AvailableProductsView", "ShowConsiderList");
                _presenter.ReleaseLock ();
            }
        }

        /// <summary>
        /// Makes sure a length is normalised, checks the rows through the presenter, and closes the
        /// form only if the presenter reports that the rows were added.
        /// </summary>
        private void BtnOK_Click ( object sender, EventArgs e )
        {
            UltraGridRow row;
            // With at least one row, the first row and its cell at index 4 become active, so the
            // length conversion below works on that cell.
            if ( GrdAddPieces.Rows.Count > 0 )
            {
                GrdAddPieces.ActiveRow = GrdAddPieces.Rows[ 0 ];
                row = GrdAddPieces.ActiveRow;
                GrdAddPieces.ActiveCell = row.Cells[ 4 ];
            }
            else if ( GrdAddPieces.Rows.Count == 0 )
            {
                // An empty grid shows the empty-product message and stops, so the presenter's add
                // is never reached.
                _presenter.DesignWorkItem.MessageBoxService.ShowDialogForMessageId ( "NameEmpty", "Product", DisplayOption.OK, "Invalid Input" );
                return;
            }

            // The presenter checks the bound table for empty values. If that check fails, the form
            // stays open and nothing is converted or saved.
            if ( _presenter.ValidateEmptyString ( GrdAddPieces.DataSource as DataTable ) && GrdAddPieces.Rows.Count > 0 )
            {
                // The active cell's text is parsed by the work item, and the cell is rewritten in
                // lineal feet, just as GrdAddPieces_BeforeCellDeactivate does for Length cells.
                decimal length = _presenter.DesignWorkItem.ConvertStringToDecimal ( GrdAddPieces.ActiveCell.Text );
                GrdAddPieces.ActiveCell.Value = StringDimenConvert.GetInstance().GetLinealFeet( Convert.ToDouble(length));

                // A successful add clears isDirty. This has to happen before Close, because the
                // FormClosing handler prompts whenever isDirty is still true.
                isDirty = !_presenter.AddMaterialListItems ( GrdAddPieces.DataSource as DataTable );
                if( !isDirty ) 
                    this.Close ();
            }
        }

        /// <summary>
        /// Deletes nothing unless some rows are selected and the user confirms with OK. Cancel
        /// leaves the rows in place.
        /// </summary>
        private void BtnDelete_Click ( object sender, EventArgs e )
        {
            if ( GrdAddPieces.Selected.Rows.Count > 0 && DialogResult.OK == _presenter.DesignWorkItem.MessageBoxService.ShowDialogForMessageId ( "ConfirmDeleteAdded", DisplayOption.OKCancel, "Confirm Delete" ) )
            {
                // Passing false turns off the grid's own delete prompt, because the confirmation
                // above has already been shown.
                GrdAddPieces.DeleteSelectedRows ( false );
            }
        }

        /// <summary>
        /// Runs for every kind of close: OK after a successful add, the Cancel button, the Escape
        /// key through CancelButton, or the window frame.
        /// </summary>
        void AddPiecesView_FormClosing ( object sender, FormClosingEventArgs e )
        {
            if ( isDirty )
            {
                // Any answer other than OK cancels the close and keeps the user's entries in the
                // grid.
                if ( DialogResult.OK != _presenter.DesignWorkItem.MessageBoxService.ShowDialogForMessageId ( "CancelMLI", DisplayOption.OKCancel, "Cancel Changes" ) )
                {
                    e.Cancel = true;
                }
            }
        }

        /// <summary>
        /// Checks a cell's new text before the grid commits it. Each check that fails sets
        /// isBadCell, so the following deactivate is refused and focus stays on the cell.
        /// </summary>
        private void GrdAddPieces_BeforeCellUpdate ( object sender, BeforeCellUpdateEventArgs e )
        {
            // The flag is cleared first, so a failure from an earlier edit cannot lock a cell that
            // now holds valid text.
            isBadCell = false;
            // Any attempt to update a cell counts as unsaved work, even one that is rejected
            // below.
            isDirty = true;

            switch ( e.Cell.Column.Key )
            {
                // Checks whether the label already exists in the work item or on another row of
                // this grid. The auto marker and empty text are never counted as grid duplicates.
                case "Label":
                    if ( _presenter.DesignWorkItem.IsPlotLabelExists( e.Cell.Text ) || CheckForDuplicatePlotLabelOnGrid( e.Cell.Text ) )
                    {
                        _presenter.DesignWorkItem.MessageBoxService.ShowDialogForMessageId ( "DuplicateLabel", DisplayOption.OK, "Duplicate Label" );
                        e.Cancel = true;//Prevents the cell from being updated
                        isBadCell = true;//Prevents the cell from being deactivated
                    }
                    break;
                // Digits only and at least one digit: "12" passes, while "1.5", "-3" and an empty
                // cell fail. The presenter is given the field name "Quantity" with the text.
                case "Quantity":
                    if ( !_presenter.ValidatateRegEx ( @"^[0-9]+$", e.Cell.Text, "Quantity" ) )
                    {
                        e.Cancel = true;//Prevents the cell from being updated
                        isBadCell = true;//Prevents the cell from being deactivated
                    }
                    break;
                // Empty text is skipped, so a length may be left blank. Otherwise only digits,
                // apostrophe, dot, slash, double quote and space are allowed, so 10' 6" passes and
                // "10ft" fails.
                case "Length":
                    if ( e.Cell.Text.Length>0 && !_presenter.ValidatateRegEx ( @"^[0-9'./"" ]+$", e.Cell.Text, "Length" ) )
                        isBadCell = true;//Prevents the cell from being deactivated
                    break;
            }
        }

        /// <summary>
        /// Refuses the focus change once after a failed check. Otherwise it normalises the cell the
        /// user is leaving: a non-empty length is converted to lineal feet, and an empty label
        /// becomes the work item's auto marker.
        /// </summary>
        private void GrdAddPieces_BeforeCellDeactivate ( object sender, CancelEventArgs e )
        {
            if ( isBadCell )
            {
                //Prevents the cell from being deactivated
                e.Cancel = true;
                // Clearing the flag means only this one attempt is blocked. Each later attempt is
                // judged by the result of the next update.
                isBadCell = false;
            }
            else
            {
                // Converts the text through the work item's decimal parser, then through
                // StringDimenConvert. For example, a length typed in feet and inches is stored as
                // one lineal-feet value.
                if ( GrdAddPieces.ActiveCell.Column.Key == "Length" && GrdAddPieces.ActiveCell.Text.Length > 0 )
                {
                    decimal length = _presenter.DesignWorkItem.ConvertStringToDecimal ( GrdAddPieces.ActiveCell.Text );
                    GrdAddPieces.ActiveCell.Value = StringDimenConvert.GetInstance().GetLinealFeet( Convert.ToDouble(length));
                }

                else if ( GrdAddPieces.ActiveCell.Column.Key == "Label" && GrdAddPieces.ActiveCell.Text.Length == 0 )
                    GrdAddPieces.ActiveCell.Value = DesignWorkItem.AUTO_GEN_PLOT;
            }
        }

        /// <summary>
        /// The Product column uses the EditButton style, so its cell button opens the product
        /// selector.
        /// </summary>
        private void GrdAddPieces_ClickCellButton ( object sender, CellEventArgs e )
        {
            LaunchProductSelector ();
        }

        /// <summary>
        /// A new row starts with the work item's selected product. If no product description is
        /// selected, it uses the current product instead. The product id falls back the same way
        /// when the selected id is 0.
        /// </summary>
        private void GrdAddPieces_AfterRowInsert ( object sender, RowEventArgs e )
        {
            GrdAddPieces.ActiveRow.Cells[ "Product" ].Value = ( string.IsNullOrEmpty ( _presenter.DesignWorkItem.SelectedProdDesc ) ? _presenter.DesignWorkItem.CurrentProductDesc : _presenter.DesignWorkItem.SelectedProdDesc );
            GrdAddPieces.ActiveRow.Cells[ "ProductID" ].Value = ( _presenter.DesignWorkItem.ProductID == 0 ? _presenter.DesignWorkItem.CurrentProductID.ToString() : _presenter.DesignWorkItem.ProductID.ToString() );
        }

        /// <summary>
        /// Delete removes whole rows only when no cell is being edited, so inside a cell the key
        /// still deletes text. Space on the Product cell opens the selector, because that column
        /// only allows activation and not typing.
        /// </summary>
        private void GrdAddPieces_KeyDown ( object sender, KeyEventArgs e )
        {
            if ( e.KeyCode == Keys.Delete && ( GrdAddPieces.ActiveCell == null || !GrdAddPieces.ActiveCell.IsInEditMode ) )
            {
                // Marks the key as handled before the delete prompt is shown, so the grid does not
                // also act on Delete.
                e.Handled = true;
                BtnDelete_Click ( sender, e );
            }
            else if ( e.KeyCode == Keys.Space && GrdAddPieces.ActiveCell != null && GrdAddPieces.ActiveCell.Column.Key == "Product" )
            {
                e.Handled = true;
                LaunchProductSelector ();
            }
        }

        /// <summary>
        /// Shows the available-products list modally. When it closes, it copies the selected
        /// description and id into the active cell's row. An empty selection leaves the row as it
        /// was.
        /// </summary>
        private void LaunchProductSelector ()
        {
            try
            {
                // Once the dialog closes, the work item's SelectedProdDesc and ProductID hold the
                // choice that the code below reads.
                _presenter.DesignWorkItem.ShowDialog ( "AvailableProductsView", "ShowAvailableGrid" );
                if ( !string.IsNullOrEmpty ( _presenter.DesignWorkItem.SelectedProdDesc ) )
                {
                    GrdAddPieces.ActiveCell.Value = ( string.IsNullOrEmpty ( _presenter.DesignWorkItem.SelectedProdDesc ) ? "New Product" : _presenter.DesignWorkItem.SelectedProdDesc );
                    GrdAddPieces.ActiveCell.Row.Cells[ "ProductID" ].Value = _presenter.DesignWorkItem.ProductID;
                }
            }
            catch ( Exception ex )
            {
                // Any exception from the dialog or from the cell updates is passed on to the
                // caller.
                throw ex;
            }
        }

        /// <summary>
        /// This method will invoke the edit mode when a key is pressed.  If the edit box is empty it performs like normal.  
        /// If there is a value in the box, it will select it and continue to edit normally.
        /// </summary>
        private void GrdAddPieces_KeyPress ( object sender, KeyPressEventArgs e )
        {
            // The active cell is recorded before edit mode starts, so the check below can tell
            // whether entering edit mode moved the focus somewhere else.
            UltraGrid grid = sender as UltraGrid;
            UltraGridCell activeCell = ( grid == null ) ? null : grid.ActiveCell;

            // Only printable keys on a cell that is editable but not yet being edited are handled
            // here. Control keys such as Tab or Enter keep their normal grid handling.
            if ( ( activeCell != null ) &&
                        ( activeCell.IsInEditMode == false ) &&
                        ( activeCell.CanEnterEditMode == true ) &&
                        ( Char.IsControl ( e.KeyChar ) == false ) )
            {
                grid.PerformAction ( UltraGridAction.EnterEditMode );
                // Selecting the text is done only if the same cell is still active and edit mode
                // was actually entered. Otherwise the key is left to the grid as usual.
                if ( grid.ActiveCell == activeCell )
                {
                    if ( activeCell.IsInEditMode == true )
                    {
                        Infragistics.Win.EmbeddableEditorBase editor =
                            GrdAddPieces.ActiveCell.EditorResolved;
                        if ( ( editor != null ) &&
                                    ( editor.SupportsSelectableText ) )
                        {
                            editor.SelectionStart = 0;
                            editor.SelectionLength = editor.TextLength;

                            // For a masked editor the selection is only cleared, and the key is
                            // not marked handled, so the mask editor still receives and places the
                            // character itself.
                            if ( editor is Infragistics.Win.EditorWithMask )
                            {
                                editor.SelectedText = String.Empty;
                            }
                            else
                            {
                                // For other editors the typed character replaces all selected
                                // text. It is marked handled so it is not inserted a second time.
                                // For example, pressing 7 on a cell holding 12 leaves 7.
                                editor.SelectedText = new string ( e.KeyChar, 1 );
                                e.Handled = true;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Returns true when any bound row's Label value, as a string, matches the new text
        /// exactly, with case counted. The auto marker and empty text return false at once, so any
        /// number of rows may share them.
        /// </summary>
        private bool CheckForDuplicatePlotLabelOnGrid ( string newPlotLabel )
        {
            if ( newPlotLabel.Equals ( DesignWorkItem.AUTO_GEN_PLOT ) ||
                 newPlotLabel.Length == 0 )
                return false;

            // The loop covers every row in the grid, including the one being edited, and stops at
            // the first match.
            foreach ( UltraGridRow tempRow in GrdAddPieces.Rows )
            {
                if ( tempRow.Cells[ "Label" ].Value.ToString () == newPlotLabel )
                    return true;
            }

            return false;
        }

        #endregion

        /// <summary>
        /// Attached to the grid's InitializeLayout event but empty, so the layout comes only from
        /// the designer settings below.
        /// </summary>
        private void GrdAddPieces_InitializeLayout ( object sender, InitializeLayoutEventArgs e )
        {
        }

        /// <summary>
        /// On an explicit dispose, the presenter is disposed first and then the designer
        /// components, before the base form is disposed.
        /// </summary>
        protected override void Dispose ( bool disposing )
        {
            if ( disposing )
            {
                if ( null != _presenter ) _presenter.Dispose ();
                if ( components != null )
                {
                    components.Dispose ();
                }
            }
            base.Dispose ( disposing );
        }
        /// <summary>
        /// Designer-created controls. GrdAddPieces is the grid every handler above works on, and
        /// the buttons are attached to their click handlers in InitializeComponent.
        /// </summary>
        private IContainer components;
        private Infragistics.Win.UltraWinGrid.UltraGrid GrdAddPieces;
        private Infragistics.Win.Misc.UltraButton BtnDelete;
        private Infragistics.Win.Misc.UltraButton BtnOK;
        private Infragistics.Win.Misc.UltraButton BtnAvailableProducts;
        private Infragistics.Win.Misc.UltraButton BtnCancel;

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent ()
        {
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance ();
            // One band with row layout holds all the columns. The Label, ProductQuantity, Length
            // and ProductID keys here set the appearance of the bound columns that have matching
            // keys.
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand4 = new Infragistics.Win.UltraWinGrid.UltraGridBand ( "Band 0", -1 );
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn ( "Label" );
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn ( "Product", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, false );
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance ();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance ();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn ( "ProductQuantity" );
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn6 = new Infragistics.Win.UltraWinGrid.UltraGridColumn ( "Length" );
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn7 = new Infragistics.Win.UltraWinGrid.UltraGridColumn ( "ProductID", 0 );
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance ();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance ();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance ();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance ();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance ();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance ();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance ();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance ();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager ( typeof ( AddPiecesView ) );
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance ();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance ();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance ();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance ();
            this.GrdAddPieces = new Infragistics.Win.UltraWinGrid.UltraGrid ();
            this.BtnDelete = new Infragistics.Win.Misc.UltraButton ();
            this.BtnOK = new Infragistics.Win.Misc.UltraButton ();
            this.BtnAvailableProducts = new Infragistics.Win.Misc.UltraButton ();
            this.BtnCancel = new Infragistics.Win.Misc.UltraButton ();
            ( ( System.ComponentModel.ISupportInitialize ) ( this.GrdAddPieces ) ).BeginInit ();
            this.SuspendLayout ();
            // 
            // GrdAddPieces
            // 
            appearance4.BackColor = System.Drawing.SystemColors.Window;
            appearance4.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.GrdAddPieces.DisplayLayout.Appearance = appearance4;
            this.GrdAddPieces.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            ultraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit;
            // New rows show "(auto)" in Plot Label until the user types something. An empty label
            // is replaced with the work item's marker when the user leaves the cell.
            ultraGridColumn3.DefaultCellValue = "(auto)";
            ultraGridColumn3.Header.Caption = "Plot Label";
            ultraGridColumn3.Header.VisiblePosition = 0;
            ultraGridColumn3.MaxLength = 100;
            ultraGridColumn3.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size ( 125, 16 );
            ultraGridColumn3.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size ( 124, 24 );
            ultraGridColumn3.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size ( 125, 16 );
            ultraGridColumn3.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size ( 125, 24 );
            ultraGridColumn3.Width = 166;
            // Product can be activated but not typed into. Its value comes only from
            // AfterRowInsert or from the product selector, opened by the cell button or by Space.
            ultraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn4.CellAppearance = appearance5;
            appearance6.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            appearance6.TextHAlignAsString = "Center";
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn4.CellButtonAppearance = appearance6;
            ultraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect;
            ultraGridColumn4.Header.VisiblePosition = 1;
            ultraGridColumn4.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size ( 317, 16 );
            ultraGridColumn4.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size ( 316, 24 );
            ultraGridColumn4.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size ( 313, 16 );
            ultraGridColumn4.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size ( 160, 24 );
            // The EditButton style draws the cell button that raises ClickCellButton, which then
            // opens the product selector.
            ultraGridColumn4.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.EditButton;
            ultraGridColumn4.Width = 160;
            ultraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit;
            ultraGridColumn5.Header.Caption = "Quantity";
            ultraGridColumn5.Header.VisiblePosition = 2;
            // When a value is invalid, the Quantity cell keeps both the value and the focus.
            ultraGridColumn5.InvalidValueBehavior = Infragistics.Win.UltraWinGrid.InvalidValueBehavior.RetainValueAndFocus;
            ultraGridColumn5.MaxLength = 9;
            ultraGridColumn5.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size ( 96, 16 );
            ultraGridColumn5.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size ( 95, 24 );
            ultraGridColumn5.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size ( 94, 16 );
            ultraGridColumn5.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size ( 86, 24 );
            ultraGridColumn5.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDown;
            ultraGridColumn5.Width = 175;
            ultraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit;
            ultraGridColumn6.Header.VisiblePosition = 3;
            ultraGridColumn6.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size ( 134, 16 );
            ultraGridColumn6.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size ( 133, 24 );
            ultraGridColumn6.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size ( 132, 16 );
            ultraGridColumn6.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size ( 132, 24 );
            ultraGridColumn6.Width = 163;
            ultraGridColumn7.Header.VisiblePosition = 4;
            // ProductID is hidden. It is filled in only by code when a row is inserted or a
            // product is chosen.
            ultraGridColumn7.Hidden = true;
            ultraGridColumn7.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size ( 0, 0 );
            ultraGridColumn7.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size ( 0, 0 );
            ultraGridColumn7.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size ( 98, 16 );
            ultraGridColumn7.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size ( 97, 24 );
            ultraGridBand4.Columns.AddRange ( new object[] {
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn6,
            ultraGridColumn7} );
            ultraGridBand4.UseRowLayout = true;
            this.GrdAddPieces.DisplayLayout.BandsSerializer.Add ( ultraGridBand4 );
            this.GrdAddPieces.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.GrdAddPieces.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.GrdAddPieces.DisplayLayout.EmptyRowSettings.ShowEmptyRows = true;
            appearance7.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance7.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance7.BorderColor = System.Drawing.SystemColors.Window;
            this.GrdAddPieces.DisplayLayout.GroupByBox.Appearance = appearance7;
            appearance8.ForeColor = System.Drawing.SystemColors.GrayText;
            this.GrdAddPieces.DisplayLayout.GroupByBox.BandLabelAppearance = appearance8;
            this.GrdAddPieces.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance9.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance9.BackColor2 = System.Drawing.SystemColors.Control;
            appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance9.ForeColor = System.Drawing.SystemColors.GrayText;
            this.GrdAddPieces.DisplayLayout.GroupByBox.PromptAppearance = appearance9;
            this.GrdAddPieces.DisplayLayout.MaxColScrollRegions = 1;
            this.GrdAddPieces.DisplayLayout.MaxRowScrollRegions = 1;
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdAddPieces.DisplayLayout.Override.ActiveCellAppearance = appearance10;
            appearance11.BackColor = System.Drawing.SystemColors.Highlight;
            appearance11.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.GrdAddPieces.DisplayLayout.Override.ActiveRowAppearance = appearance11;
            // A template add row sits at the bottom of the grid. OnLoad activates it so that
            // entering text adds a new row.
            this.GrdAddPieces.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.TemplateOnBottom;
            this.GrdAddPieces.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.GrdAddPieces.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance12.BackColor = System.Drawing.SystemColors.Window;
            this.GrdAddPieces.DisplayLayout.Override.CardAreaAppearance = appearance12;
            appearance13.BorderColor = System.Drawing.Color.Silver;
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.GrdAddPieces.DisplayLayout.Override.CellAppearance = appearance13;
            // The image for the cell buttons is loaded from the form's resources, using the key
            // shown.
            appearance3.Image = ( ( object ) ( resources.GetObject ( "appearance11.Image" ) ) );
            this.GrdAddPieces.DisplayLayout.Override.CellButtonAppearance = appearance3;
            // The default for every column is to enter edit mode and select the text on click.
            // Label, Product, Quantity and Length set their own click actions above.
            this.GrdAddPieces.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.GrdAddPieces.DisplayLayout.Override.CellPadding = 0;
            appearance1.BackColor = System.Drawing.SystemColors.Control;
            appearance1.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance1.BorderColor = System.Drawing.SystemColors.Window;
            this.GrdAddPieces.DisplayLayout.Override.GroupByRowAppearance = appearance1;
            appearance2.TextHAlignAsString = "Left";
            this.GrdAddPieces.DisplayLayout.Override.HeaderAppearance = appearance2;
            this.GrdAddPieces.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.GrdAddPieces.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance14.BackColor = System.Drawing.SystemColors.Window;
            appearance14.BorderColor = System.Drawing.Color.Silver;
            this.GrdAddPieces.DisplayLayout.Override.RowAppearance = appearance14;
            this.GrdAddPieces.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement;
            this.GrdAddPieces.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.True;
            appearance15.BackColor = System.Drawing.SystemColors.ControlLight;
            this.GrdAddPieces.DisplayLayout.Override.TemplateAddRowAppearance = appearance15;
            this.GrdAddPieces.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.GrdAddPieces.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.GrdAddPieces.Dock = System.Windows.Forms.DockStyle.Top;
            this.GrdAddPieces.Font = new System.Drawing.Font ( "Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte ) ( 0 ) ) );
            this.GrdAddPieces.Location = new System.Drawing.Point ( 5, 5 );
            this.GrdAddPieces.Name = "GrdAddPieces";
            this.GrdAddPieces.Size = new System.Drawing.Size ( 689, 259 );
            this.GrdAddPieces.TabIndex = 1;
            this.GrdAddPieces.Text = "ultraGrid1";
            // Attaches the grid events to the handlers above. AfterSelectChange is not among them.
            this.GrdAddPieces.ClickCellButton += new Infragistics.Win.UltraWinGrid.CellEventHandler ( this.GrdAddPieces_ClickCellButton );
            this.GrdAddPieces.BeforeCellUpdate += new Infragistics.Win.UltraWinGrid.BeforeCellUpdateEventHandler ( this.GrdAddPieces_BeforeCellUpdate );
            this.GrdAddPieces.InitializeLayout += new Infragistics.Win.UltraWinGrid.InitializeLayoutEventHandler ( this.GrdAddPieces_InitializeLayout );
            this.GrdAddPieces.AfterRowInsert += new Infragistics.Win.UltraWinGrid.RowEventHandler(this.GrdAddPieces_AfterRowInsert);
            this.GrdAddPieces.BeforeCellDeactivate += new System.ComponentModel.CancelEventHandler(this.GrdAddPieces_BeforeCellDeactivate);
            this.GrdAddPieces.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.GrdAddPieces_KeyPress);
            this.GrdAddPieces.KeyDown += new System.Windows.Forms.KeyEventHandler(this.GrdAddPieces_KeyDown);
            // 
            // BtnDelete
            // 
            this.BtnDelete.Location = new System.Drawing.Point(141, 274);
            this.BtnDelete.Name = "BtnDelete";
            this.BtnDelete.Size = new System.Drawing.Size(75, 23);
            this.BtnDelete.TabIndex = 3;
            this.BtnDelete.Text = "Delete";
            this.BtnDelete.Click += new System.EventHandler(this.BtnDelete_Click);
            // 
            // BtnOK
            // 
            this.BtnOK.Location = new System.Drawing.Point(535, 274);
            this.BtnOK.Name = "BtnOK";
            this.BtnOK.Size = new System.Drawing.Size(75, 23);
            this.BtnOK.TabIndex = 4;
            this.BtnOK.Text = "OK";
            this.BtnOK.Click += new System.EventHandler(this.BtnOK_Click);
            // 
            // BtnAvailableProducts
            // 
            this.BtnAvailableProducts.Location = new System.Drawing.Point(8, 274);
            this.BtnAvailableProducts.Name = "BtnAvailableProducts";
            this.BtnAvailableProducts.Size = new System.Drawing.Size(127, 23);
            this.BtnAvailableProducts.TabIndex = 2;
            this.BtnAvailableProducts.Text = "Available Products";
            this.BtnAvailableProducts.Click += new System.EventHandler(this.BtnAvailableProducts_Click);
            // 
            // BtnCancel
            // 
            this.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.BtnCancel.Location = new System.Drawing.Point(616, 274);
            this.BtnCancel.Name = "BtnCancel";
            this.BtnCancel.Size = new System.Drawing.Size(75, 23);
            this.BtnCancel.TabIndex = 5;
            this.BtnCancel.Text = "Cancel";
            // 
            // AddPiecesView
            // 
            this.AcceptButton = this.BtnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF ( 6F, 13F );
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.BtnCancel;
            this.ClientSize = new System.Drawing.Size ( 699, 305 );
            this.Controls.Add ( this.BtnCancel );
            this.Controls.Add ( this.BtnOK );
            this.Controls.Add ( this.BtnAvailableProducts );
            this.Controls.Add ( this.BtnDelete );
            this.Controls.Add ( this.GrdAddPieces );
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "AddPiecesView";
            this.Padding = new System.Windows.Forms.Padding ( 5 );
            this.ShowIcon = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Add Material List Item";
            // Closing attempts are sent to the handler that asks about unsaved edits.
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler ( this.AddPiecesView_FormClosing );
            ( ( System.ComponentModel.ISupportInitialize ) ( this.GrdAddPieces ) ).EndInit ();
            this.ResumeLayout ( false );

        }

        #endregion

        #region Unused Event Handlers
        /// <summary>
        /// Not attached to any grid event in InitializeComponent. If it were, each selection change
        /// would add a new row to the band through AddNew.
        /// </summary>
        private void GrdAddPieces_AfterSelectChange ( object sender, AfterSelectChangeEventArgs e )
        {
            GrdAddPieces.Rows.Band.AddNew ();
        }
        #endregion
    }
}
