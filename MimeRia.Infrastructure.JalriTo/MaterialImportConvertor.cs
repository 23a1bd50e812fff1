/*
 * Reads one job's material list from the database and converts it into a MaterialListImport typed
 * dataset. The header comes first; then each detail row in the "Init" state becomes a set of
 * linked child rows. Each detail's cut operations and mark operations are routed by their type
 * code into the matching cut or mark table. The DataManager and its query criteria are reused for
 * every query, so each query clears the criteria before adding its own.
 */
using OrmLib;
using static OrmLib.DataManagerBase;
using System;
using System.Collections.Generic;
using System.Linq;

namespace MimeRia.Infrastructure.JalriTo
{
    public class MaterialImportConvertor
    {
        /// <summary>
        /// Created by a constructor and reused for every query in GetDataset. Its QueryCriteria
        /// persist between queries, which is why each query starts with Clear.
        /// </summary>
        private DataManager dbMgr;

        
        /// <summary>
        /// Maps a stored justification code to the label text: 0 gives "left", 10 "right" and 20
        /// "centered". Any other code, such as 5, returns null, and that null is what an intersect
        /// label receives.
        /// </summary>
        protected static string GetJustificaiton(int type)
        {
            if (type == 0) { return "left"; }
            if (type == 10) { return "right"; }
            if (type == 20) { return "centered"; }
            return null;
        }
        /// <summary>
        /// Connects with the DSN held in Config.Dsn.
        /// </summary>
        public MaterialImportConvertor()
        {
            dbMgr = new DataManager(Config.Dsn);
        }

         /// <summary>
         /// Connects with the caller's connection string instead of Config.Dsn.
         /// </summary>
         public MaterialImportConvertor(string connStr)
        {
            dbMgr = new DataManager(connStr);
        }

        /// <summary>
        /// Builds the dataset for one job, where jobId is matched against MaterialListID. It adds
        /// one header row, then five linked rows for each "Init" detail: material, product, length,
        /// marking and cutting. Cut and mark rows then hang off the cutting and marking rows.
        /// </summary>
        public MaterialListImport GetDataset(int jobId)
        {
            MaterialListImport dataSet = new MaterialListImport();

            ///  get Job/Material List header information.

            dbMgr.QueryCriteria.Clear();
            // Clearing first drops criteria left over from an earlier call, which would otherwise
            // be ANDed with this filter.
            dbMgr.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID , jobId );

            MaterialList materialList = dbMgr.GetMaterialList();

            MaterialListImport.materialListHeaderRow hRow = dataSet.materialListHeader.NewmaterialListHeaderRow();

            hRow.projectInformation = materialList.PlanName;
            hRow.planLevel = materialList.PlanLevel;
            // CreationDateTime is nullable, and .Value throws InvalidOperationException when it
            // holds no value. A material list needs a creation time to convert.
            hRow.planCreationDateTime = materialList.CreationDateTime.Value;

            dataSet.materialListHeader.AddmaterialListHeaderRow(hRow);
 
            /// Get material blocking/cutting List

            dbMgr.QueryCriteria.Clear();
            // Both filters apply: the detail must belong to this list and its State must be
            // exactly "Init". GetDataset never changes State, so calling it again returns the same
            // details.
            dbMgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID , jobId);
            dbMgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.State, "Init");
            

            // The fetch paths request each detail's cut and mark operations, which the inner loops
            // below read.
            MaterialListDetailCollection cutBlockCollection = dbMgr.GetMaterialListDetailCollection(
                FetchPath.MaterialListDetail.CutOperation, 
                FetchPath.MaterialListDetail.MarkOperation);


            foreach (MaterialListDetail cutBlock in cutBlockCollection)
            {
                MaterialListImport.materialListDetailRow materialRow = dataSet.materialListDetail.NewmaterialListDetailRow();
                // Design path and notes (the comment field) come from the header, so every detail
                // row of the job repeats the same values.
                materialRow.designPath = materialList.DesignPath;


                materialRow.archicadID = cutBlock.ArchiCADID.ToString();
                materialRow.plotLabel = (string)cutBlock.PlotLabel;
                materialRow.panelID = (string)cutBlock.PanelNumber;
                materialRow.bundleID = (string)cutBlock.BundleNumber;
                // The quantity goes through its string form into an unsigned 64-bit value. A text
                // of "12" gives 12, while a negative or fractional text makes UInt64.Parse throw.
                materialRow.productQuantity = UInt64.Parse(cutBlock.ProductQuantity.ToString());
                materialRow.sortOrder = cutBlock.CutOrder;
                materialRow.comment = materialList.Notes;
                materialRow.JobID = (int)cutBlock.MaterialListID;
                materialRow.materialListDetailID = cutBlock.MaterialListDetailID.ToString();

                dataSet.materialListDetail.AddmaterialListDetailRow(materialRow);

                MaterialListImport.productDetailRow productDetailRow = dataSet.productDetail.NewproductDetailRow();
                // Each child row points to its material row before it is added. The product fields
                // are filled in after the row is already in the table.
                productDetailRow.materialListDetailRow = materialRow;
                dataSet.productDetail.AddproductDetailRow(productDetailRow);

                productDetailRow.productID = cutBlock.ProductID;
                productDetailRow.productDescription = cutBlock.ProductDescription;
                productDetailRow.isCuttable = cutBlock.IsCuttable.Value;
                productDetailRow.isBlocking = cutBlock.IsBlocking.Value;

                MaterialListImport.lengthDetailRow lengthDetailRow = dataSet.lengthDetail.NewlengthDetailRow();
                lengthDetailRow.materialListDetailRow = materialRow; 
                dataSet.lengthDetail.AddlengthDetailRow(lengthDetailRow);

                lengthDetailRow.unitOfMeasurement = cutBlock.UnitOfMeasurement ;
                lengthDetailRow.lengthDescription = cutBlock.LengthDescription;
                lengthDetailRow.decimalLength  = (decimal)cutBlock.DecimalLength;

                MaterialListImport.markingOperationsRow markingOperationsRow = dataSet.markingOperations.NewmarkingOperationsRow();
                markingOperationsRow.materialListDetailRow = materialRow;
                dataSet.markingOperations.AddmarkingOperationsRow(markingOperationsRow);

                MaterialListImport.cuttingOperationsRow cuttingOperationsRow = dataSet.cuttingOperations.NewcuttingOperationsRow();
                cuttingOperationsRow.materialListDetailRow = materialRow;
                // Every detail gets both a marking and a cutting parent row, even when it has no
                // operations of that kind.
                dataSet.cuttingOperations.AddcuttingOperationsRow(cuttingOperationsRow);


                // building a new aoperation set for a material's blocking and cutting operation.
                foreach (CutOperation cutOperation in cutBlock.CutOperations)
                {
                    // Cut types are compared as exact, case-sensitive strings. An operation whose
                    // code is none of RE, LE, RECT, RND or OVAL adds no row. The codes differ, so
                    // at most one branch matches each operation.
                    if (cutOperation.CutType == "RE")
                    {
                        // Right and left end cuts copy the same four values: X as distance from
                        // fence, Y as distance from table surface, plus cut angle and bevel. Each
                        // value goes through ToString and then double.Parse.
                        MaterialListImport.rightEndCutRow rightEndCutRow = dataSet.rightEndCut.NewrightEndCutRow();
                        // copy common fields from cut operation 
                        rightEndCutRow.distanceFromFence = double.Parse(cutOperation.X.ToString());
                        rightEndCutRow.distanceFromTableSurface = double.Parse(cutOperation.Y.ToString());
                        rightEndCutRow.cutAngle = double.Parse(cutOperation.Angle.ToString());
                        rightEndCutRow.bevelAngle = double.Parse(cutOperation.Bevel.ToString());
                        rightEndCutRow.cuttingOperationsRow = cuttingOperationsRow;

                        dataSet.rightEndCut.AddrightEndCutRow(rightEndCutRow);
                    }
                    if (cutOperation.CutType == "LE")
                    {
                        MaterialListImport.leftEndCutRow leftEndCutRow = dataSet.leftEndCut.NewleftEndCutRow();
                        // copy common fields from cut operation 
                        leftEndCutRow.distanceFromFence = double.Parse(cutOperation.X.ToString());
                        leftEndCutRow.distanceFromTableSurface = double.Parse(cutOperation.Y.ToString());
                        leftEndCutRow.cutAngle = double.Parse(cutOperation.Angle.ToString());
                        leftEndCutRow.bevelAngle = double.Parse(cutOperation.Bevel.ToString());
                        leftEndCutRow.cuttingOperationsRow = cuttingOperationsRow;

                        dataSet.leftEndCut.AddleftEndCutRow(leftEndCutRow);
                    }
                    if (cutOperation.CutType == "RECT")
                    {
                        // A rectangular hole is placed by X along the joist and Y from its top,
                        // and sized by Length and Width.
                        MaterialListImport.rectangularCutRow rectangularCutRow = dataSet.rectangularCut.NewrectangularCutRow();

                        rectangularCutRow.distanceAlongTheJoist = double.Parse(cutOperation.X.ToString());
                        rectangularCutRow.distanceFromTopOfJoist = double.Parse(cutOperation.Y.ToString());
                        rectangularCutRow.lengthOfHole = double.Parse(cutOperation.Length.ToString());
                        rectangularCutRow.widthOfHole = double.Parse(cutOperation.Width.ToString());
                        rectangularCutRow.cuttingOperationsRow = cuttingOperationsRow;
                        dataSet.rectangularCut.AddrectangularCutRow(rectangularCutRow);

                    }
                    if (cutOperation.CutType == "RND")
                    {
                        // A round hole is placed the same way as a rectangle but sized by Diameter
                        // alone.
                        MaterialListImport.roundCutRow roundCutRow = dataSet.roundCut.NewroundCutRow();

                        roundCutRow.distanceAlongTheJoist = double.Parse(cutOperation.X.ToString());
                        roundCutRow.distanceFromTopOfJoist = double.Parse(cutOperation.Y.ToString());
                        roundCutRow.holeDiameter = double.Parse(cutOperation.Diameter.ToString());
                        roundCutRow.cuttingOperationsRow = cuttingOperationsRow;
                        dataSet.roundCut.AddroundCutRow(roundCutRow);
                    }
                    if (cutOperation.CutType == "OVAL")
                    {
                        // An oval hole takes the same four source values as a rectangle, X, Y,
                        // Length and Width, stored under plain column names.
                        MaterialListImport.ovalCutRow ovalCutRow = dataSet.ovalCut.NewovalCutRow();

                        ovalCutRow.x = double.Parse(cutOperation.X.ToString());
                        ovalCutRow.y = double.Parse(cutOperation.Y.ToString());
                        ovalCutRow.length = double.Parse(cutOperation.Length.ToString());
                        ovalCutRow.width = double.Parse(cutOperation.Width.ToString());
                        ovalCutRow.cuttingOperationsRow = cuttingOperationsRow;

                        dataSet.ovalCut.AddovalCutRow(ovalCutRow);
                    }
                }
                // Mark operations are routed by MarkType, also as exact strings. Codes other than
                // AL, DM, HL, IL and SM are skipped. Each row is linked to this detail's marking
                // row.
                foreach (MarkOperation markOperation in cutBlock.MarkOperations)
                {
                    if (markOperation.MarkType == "AL")
                    {
                        // An accessory label takes its text from Label and its position from X1.
                        MaterialListImport.accessoryLabelRow accessoryLabelRow = dataSet.accessoryLabel.NewaccessoryLabelRow();
                        accessoryLabelRow.textForLabel = markOperation.Label.ToString();
                        accessoryLabelRow.lengthToMark = double.Parse(markOperation.X1.ToString());
                        accessoryLabelRow.markingOperationsRow = markingOperationsRow;

                        dataSet.accessoryLabel.AddaccessoryLabelRow(accessoryLabelRow);
                    }

                    if (markOperation.MarkType == "DM")
                    {
                        // A double mark is the only mark type that reads two positions, X1 and X2.
                        MaterialListImport.doubleMarkRow doubleMarkRow = dataSet.doubleMark.NewdoubleMarkRow();

                        doubleMarkRow.lengthToMark1 = double.Parse(markOperation.X1.ToString());
                        doubleMarkRow.lengthToMark2 = double.Parse(markOperation.X2.ToString());
                        doubleMarkRow.markingOperationsRow = markingOperationsRow;

                        dataSet.doubleMark.AdddoubleMarkRow(doubleMarkRow);
                    }

                    if (markOperation.MarkType == "HL")
                    {
                        MaterialListImport.holeLabelRow holeLabelRow = dataSet.holeLabel.NewholeLabelRow();

                        holeLabelRow.lengthToMark = double.Parse(markOperation.X1.ToString());
                        holeLabelRow.textForLabel = markOperation.Label.ToString();
                        holeLabelRow.markingOperationsRow = markingOperationsRow;

                        dataSet.holeLabel.AddholeLabelRow(holeLabelRow);
                    }

                    if (markOperation.MarkType == "IL")
                    {
                        MaterialListImport.intersectLabelRow intersectLabelRow = dataSet.intersectLabel.NewintersectLabelRow();

                        intersectLabelRow.lengthToMark = double.Parse(markOperation.X1.ToString());
                        intersectLabelRow.textForLabel = markOperation.Label.ToString();
                        // Justification is cast to int and mapped by GetJustificaiton. For
                        // example, 20 becomes "centered" and an unmapped value becomes null.
                        intersectLabelRow.justification = MaterialImportConvertor.GetJustificaiton((int)markOperation.Justification );
                        intersectLabelRow.markingOperationsRow = markingOperationsRow; 

                        dataSet.intersectLabel.AddintersectLabelRow(intersectLabelRow);
                    }

                    if (markOperation.MarkType == "SM")
                    {
                        MaterialListImport.singleMarkRow singleMarkRow = dataSet.singleMark.NewsingleMarkRow();

                        // A single mark stores only the X1 position, with no text.
                        singleMarkRow.lengthToMark = double.Parse(markOperation.X1.ToString());
                        singleMarkRow.markingOperationsRow = markingOperationsRow;

                        dataSet.singleMark.AddsingleMarkRow(singleMarkRow);
                    }
                }
  
            }

            // The dataset exists only in memory. Nothing here writes back to the database or
            // changes any detail's State.
            return dataSet;
        }
    }
}
