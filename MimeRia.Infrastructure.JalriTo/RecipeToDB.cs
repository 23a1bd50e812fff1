/*
 * Stores optimizer recipes as cut patterns and cut pieces. Callers set Uid, add RecipeValue
 * objects, then call Save. Save takes the DataManager the DBPortal returns for that Uid and, per
 * recipe, creates one CutPattern on its product item plus one CutPiece per listed detail. Save
 * creates the rows on that manager but issues no commit.
 */
using System;
using System.Collections.Generic;

namespace MimeRia.Infrastructure.JalriTo
{
    public class RecipeToDB
    {
        private string uid;
        public string Uid
        {
            get { return uid; }
            set { uid = value; }
        }

        private DataManager dbMgr;

        private int materialListDetailID;
        public int MaterialListDetailID
        {
            get { return materialListDetailID; }
            set { materialListDetailID = value; }
        }

        private List<RecipeValue> recipes = new List<RecipeValue>();

        public RecipeToDB()
        {
        }

        public void AddRecipe(RecipeValue recipeValue)
        {
            recipes.Add(recipeValue);
        }

        /// <summary>
        /// Throws ApplicationException when Uid is unset.
        /// </summary>
        public void Save()
        {
            if (uid == null)
            {
                throw new ApplicationException("unique id not found.");
            }

            dbMgr = DBPortal.GetInstance().GetDBMagr(uid);

            foreach (RecipeValue recipeValue in recipes)
            {
                dbMgr.QueryCriteria.Clear();
                dbMgr.QueryCriteria.And(JoinPath.TJProductItem.Columns.ProductItemID, recipeValue.ProductItemID);

                TJProductItem tJProductItemRow = dbMgr.GetTJProductItem();

                CutPattern cutPatternRow = dbMgr.NewCutPattern(tJProductItemRow);
                cutPatternRow.IsOptimized = recipeValue.IsOptimized;
                cutPatternRow.HasElrotix = recipeValue.HasElrotix;
                cutPatternRow.IsDecorated = recipeValue.IsDecorated;
                cutPatternRow.CanAddCutPiece = recipeValue.CanAddCutPiece;
                cutPatternRow.ComboLength = recipeValue.ComboLength;
                cutPatternRow.WasteLength = recipeValue.WasteLength;
                cutPatternRow.TotalKerf = recipeValue.TotalKerf;
                cutPatternRow.InitialOffCut = recipeValue.InitialOffCut;
                cutPatternRow.Score = recipeValue.Score;
                cutPatternRow.BlockingPanelNumber = recipeValue.BlockingPanelNum;
                cutPatternRow.StackCount = recipeValue.StackCount;
                cutPatternRow.StackID = recipeValue.StackID;
                cutPatternRow.InfeedSequence = recipeValue.InfeedSequence;
                // Cut sequence restarts at 1 for each pattern and follows the list order: IDs "12"
                // then "15" become pieces 1 and 2.
                int seq = 1;
                foreach (string idStr in recipeValue.MaterialListDetailIds)
                {
                    dbMgr.QueryCriteria.Clear();
                    // Each ID string goes through Int32.Parse, so a non-numeric entry throws
                    // FormatException.
                    dbMgr.QueryCriteria.And(
                        JoinPath.MaterialListDetail.Columns.MaterialListDetailID, 
                        Int32.Parse(idStr));

                    MaterialListDetail metailListDetailRow =
                        dbMgr.GetMaterialListDetail();

                    CutPiece cutPieceRow =
                        dbMgr.NewCutPiece(cutPatternRow, metailListDetailRow);
                    cutPieceRow.CutSequence = seq;
                    cutPieceRow.MaterialListDetailID = Int32.Parse(idStr);
                    ++seq;
                }
            }
        }
    }

    /// <summary>
    /// Values for one recipe, copied field by field into a CutPattern, except ProductItemID, which
    /// selects the product item, and MaterialListDetailIds, which holds detail IDs as numeric
    /// strings.
    /// </summary>
    public class RecipeValue
    {
        public bool IsOptimized;
        public bool HasElrotix;
        public bool IsDecorated;
        public bool CanAddCutPiece;
        public decimal ComboLength;
        public decimal WasteLength;
        public decimal TotalKerf;
        public decimal InitialOffCut;
        public int ProductItemID;
        public decimal Score;
        public int BlockingPanelNum;
        public int StackCount;
        public int StackID;
        public int InfeedSequence;
        public System.Collections.ArrayList MaterialListDetailIds;
    }
}
