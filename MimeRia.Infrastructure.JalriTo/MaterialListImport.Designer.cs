#pragma warning disable 1591

/// <summary>
///Represents a strongly typed in-memory cache of data.
///</summary>
[global::System.Serializable()]
[global::System.ComponentModel.DesignerCategoryAttribute("code")]
[global::System.ComponentModel.ToolboxItem(true)]
[global::System.Diagnostics.DebuggerStepThrough()]
public partial class MaterialListImport : global::System.Data.DataSet {
    
    private materialListImportDataTable tablematerialListImport;

    private materialListDataTable tablematerialList;

    private materialListHeaderDataTable tablematerialListHeader;

    private materialListDetailDataTable tablematerialListDetail;

    private productDetailDataTable tableproductDetail;

    private lengthDetailDataTable tablelengthDetail;

    private cuttingOperationsDataTable tablecuttingOperations;

    private leftEndCutDataTable tableleftEndCut;

    private rightEndCutDataTable tablerightEndCut;

    private rectangularCutDataTable tablerectangularCut;

    private roundCutDataTable tableroundCut;

    private ovalCutDataTable tableovalCut;

    private markingOperationsDataTable tablemarkingOperations;

    private accessoryLabelDataTable tableaccessoryLabel;

    private doubleMarkDataTable tabledoubleMark;

    private holeLabelDataTable tableholeLabel;

    private intersectLabelDataTable tableintersectLabel;

    private singleMarkDataTable tablesingleMark;

    private panelDefinitionDataTable tablepanelDefinition;

    private global::System.Data.DataRelation relationcuttingOperations_leftEndCut;

    private global::System.Data.DataRelation relationcuttingOperations_rightEndCut;

    private global::System.Data.DataRelation relationcuttingOperations_rectangularCut;

    private global::System.Data.DataRelation relationcuttingOperations_roundCut;

    private global::System.Data.DataRelation relationcuttingOperations_ovalCut;

    private global::System.Data.DataRelation relationmarkingOperations_accessoryLabel;

    private global::System.Data.DataRelation relationmarkingOperations_doubleMark;

    private global::System.Data.DataRelation relationmarkingOperations_holeLabel;

    private global::System.Data.DataRelation relationmarkingOperations_intersectLabel;

    private global::System.Data.DataRelation relationmarkingOperations_singleMark;

    private global::System.Data.DataRelation relationmaterialListDetail_productDetail;

    private global::System.Data.DataRelation relationmaterialListDetail_lengthDetail;

    private global::System.Data.DataRelation relationmaterialListDetail_cuttingOperations;

    private global::System.Data.DataRelation relationmaterialListDetail_markingOperations;

    private global::System.Data.DataRelation relationmaterialList_materialListHeader;

    private global::System.Data.DataRelation relationmaterialList_materialListDetail;
    
    private global::System.Data.DataRelation relationmaterialListImport_materialList;
    
    private global::System.Data.DataRelation relationmaterialListImport_panelDefinition;

    public MaterialListImport() {
        this.InitClass();
        global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler1 = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
        this.Tables.CollectionChanged += schemaChangedHandler1;
        this.Relations.CollectionChanged += schemaChangedHandler1;
    }
    
    protected MaterialListImport(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) {
        string strSchema = ((string)(info.GetValue("XmlSchema", typeof(string))));
        if ((strSchema != null)) {
            global::System.Data.DataSet ds = new global::System.Data.DataSet();
            ds.ReadXmlSchema(new global::System.Xml.XmlTextReader(new global::System.IO.StringReader(strSchema)));
            if ((ds.Tables["MaterialListImport"] != null)) {
                this.Tables.Add(new materialListImportDataTable(ds.Tables["MaterialListImport"]));
            }
            if ((ds.Tables["materialList"] != null)) {
                this.Tables.Add(new materialListDataTable(ds.Tables["materialList"]));
            }
            if ((ds.Tables["materialListHeader"] != null)) {
                this.Tables.Add(new materialListHeaderDataTable(ds.Tables["materialListHeader"]));
            }
            if ((ds.Tables["materialListDetail"] != null)) {
                this.Tables.Add(new materialListDetailDataTable(ds.Tables["materialListDetail"]));
            }
            if ((ds.Tables["productDetail"] != null)) {
                this.Tables.Add(new productDetailDataTable(ds.Tables["productDetail"]));
            }
            if ((ds.Tables["lengthDetail"] != null)) {
                this.Tables.Add(new lengthDetailDataTable(ds.Tables["lengthDetail"]));
            }
            if ((ds.Tables["cuttingOperations"] != null)) {
                this.Tables.Add(new cuttingOperationsDataTable(ds.Tables["cuttingOperations"]));
            }
            if ((ds.Tables["leftEndCut"] != null)) {
                this.Tables.Add(new leftEndCutDataTable(ds.Tables["leftEndCut"]));
            }
            if ((ds.Tables["rightEndCut"] != null)) {
                this.Tables.Add(new rightEndCutDataTable(ds.Tables["rightEndCut"]));
            }
            if ((ds.Tables["rectangularCut"] != null)) {
                this.Tables.Add(new rectangularCutDataTable(ds.Tables["rectangularCut"]));
            }
            if ((ds.Tables["roundCut"] != null)) {
                this.Tables.Add(new roundCutDataTable(ds.Tables["roundCut"]));
            }
            if ((ds.Tables["ovalCut"] != null)) {
                this.Tables.Add(new ovalCutDataTable(ds.Tables["ovalCut"]));
            }
            if ((ds.Tables["markingOperations"] != null)) {
                this.Tables.Add(new markingOperationsDataTable(ds.Tables["markingOperations"]));
            }
            if ((ds.Tables["accessoryLabel"] != null)) {
                this.Tables.Add(new accessoryLabelDataTable(ds.Tables["accessoryLabel"]));
            }
            if ((ds.Tables["doubleMark"] != null)) {
                this.Tables.Add(new doubleMarkDataTable(ds.Tables["doubleMark"]));
            }
            if ((ds.Tables["holeLabel"] != null)) {
                this.Tables.Add(new holeLabelDataTable(ds.Tables["holeLabel"]));
            }
            if ((ds.Tables["intersectLabel"] != null)) {
                this.Tables.Add(new intersectLabelDataTable(ds.Tables["intersectLabel"]));
            }
            if ((ds.Tables["singleMark"] != null)) {
                this.Tables.Add(new singleMarkDataTable(ds.Tables["singleMark"]));
            }
            if ((ds.Tables["panelDefinition"] != null)) {
                this.Tables.Add(new panelDefinitionDataTable(ds.Tables["panelDefinition"]));
            }
            this.DataSetName = ds.DataSetName;
            this.Prefix = ds.Prefix;
            this.Namespace = ds.Namespace;
            this.Locale = ds.Locale;
            this.CaseSensitive = ds.CaseSensitive;
            this.EnforceConstraints = ds.EnforceConstraints;
            this.Merge(ds, false, global::System.Data.MissingSchemaAction.Add);
            this.InitVars();
        }
        else {
            this.InitClass();
        }
        this.GetSerializationData(info, context);
        global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
        this.Tables.CollectionChanged += schemaChangedHandler;
        this.Relations.CollectionChanged += schemaChangedHandler;
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public materialListImportDataTable materialListImport {
        get {
            return this.tablematerialListImport;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public materialListDataTable materialList {
        get {
            return this.tablematerialList;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public materialListHeaderDataTable materialListHeader {
        get {
            return this.tablematerialListHeader;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public materialListDetailDataTable materialListDetail {
        get {
            return this.tablematerialListDetail;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public productDetailDataTable productDetail {
        get {
            return this.tableproductDetail;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public lengthDetailDataTable lengthDetail {
        get {
            return this.tablelengthDetail;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public cuttingOperationsDataTable cuttingOperations {
        get {
            return this.tablecuttingOperations;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public leftEndCutDataTable leftEndCut {
        get {
            return this.tableleftEndCut;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public rightEndCutDataTable rightEndCut {
        get {
            return this.tablerightEndCut;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public rectangularCutDataTable rectangularCut {
        get {
            return this.tablerectangularCut;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public roundCutDataTable roundCut {
        get {
            return this.tableroundCut;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public ovalCutDataTable ovalCut {
        get {
            return this.tableovalCut;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public markingOperationsDataTable markingOperations {
        get {
            return this.tablemarkingOperations;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public accessoryLabelDataTable accessoryLabel {
        get {
            return this.tableaccessoryLabel;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public doubleMarkDataTable doubleMark {
        get {
            return this.tabledoubleMark;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public holeLabelDataTable holeLabel {
        get {
            return this.tableholeLabel;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public intersectLabelDataTable intersectLabel {
        get {
            return this.tableintersectLabel;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public singleMarkDataTable singleMark {
        get {
            return this.tablesingleMark;
        }
    }
    
    [global::System.ComponentModel.Browsable(false)]
    [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
    public panelDefinitionDataTable panelDefinition {
        get {
            return this.tablepanelDefinition;
        }
    }

    public override global::System.Data.DataSet Clone() {
        MaterialListImport cln = ((MaterialListImport)(base.Clone()));
        cln.InitVars();
        return cln;
    }
    
    protected override bool ShouldSerializeTables() {
        return false;
    }
    
    protected override bool ShouldSerializeRelations() {
        return false;
    }
    
    protected override void ReadXmlSerializable(global::System.Xml.XmlReader reader) {
        this.Reset();
        global::System.Data.DataSet ds = new global::System.Data.DataSet();
        ds.ReadXml(reader);
        if ((ds.Tables["MaterialListImport"] != null)) {
            this.Tables.Add(new materialListImportDataTable(ds.Tables["MaterialListImport"]));
        }
        if ((ds.Tables["materialList"] != null)) {
            this.Tables.Add(new materialListDataTable(ds.Tables["materialList"]));
        }
        if ((ds.Tables["materialListHeader"] != null)) {
            this.Tables.Add(new materialListHeaderDataTable(ds.Tables["materialListHeader"]));
        }
        if ((ds.Tables["materialListDetail"] != null)) {
            this.Tables.Add(new materialListDetailDataTable(ds.Tables["materialListDetail"]));
        }
        if ((ds.Tables["productDetail"] != null)) {
            this.Tables.Add(new productDetailDataTable(ds.Tables["productDetail"]));
        }
        if ((ds.Tables["lengthDetail"] != null)) {
            this.Tables.Add(new lengthDetailDataTable(ds.Tables["lengthDetail"]));
        }
        if ((ds.Tables["cuttingOperations"] != null)) {
            this.Tables.Add(new cuttingOperationsDataTable(ds.Tables["cuttingOperations"]));
        }
        if ((ds.Tables["leftEndCut"] != null)) {
            this.Tables.Add(new leftEndCutDataTable(ds.Tables["leftEndCut"]));
        }
        if ((ds.Tables["rightEndCut"] != null)) {
            this.Tables.Add(new rightEndCutDataTable(ds.Tables["rightEndCut"]));
        }
        if ((ds.Tables["rectangularCut"] != null)) {
            this.Tables.Add(new rectangularCutDataTable(ds.Tables["rectangularCut"]));
        }
        if ((ds.Tables["roundCut"] != null)) {
            this.Tables.Add(new roundCutDataTable(ds.Tables["roundCut"]));
        }
        if ((ds.Tables["ovalCut"] != null)) {
            this.Tables.Add(new ovalCutDataTable(ds.Tables["ovalCut"]));
        }
        if ((ds.Tables["markingOperations"] != null)) {
            this.Tables.Add(new markingOperationsDataTable(ds.Tables["markingOperations"]));
        }
        if ((ds.Tables["accessoryLabel"] != null)) {
            this.Tables.Add(new accessoryLabelDataTable(ds.Tables["accessoryLabel"]));
        }
        if ((ds.Tables["doubleMark"] != null)) {
            this.Tables.Add(new doubleMarkDataTable(ds.Tables["doubleMark"]));
        }
        if ((ds.Tables["holeLabel"] != null)) {
            this.Tables.Add(new holeLabelDataTable(ds.Tables["holeLabel"]));
        }
        if ((ds.Tables["intersectLabel"] != null)) {
            this.Tables.Add(new intersectLabelDataTable(ds.Tables["intersectLabel"]));
        }
        if ((ds.Tables["singleMark"] != null)) {
            this.Tables.Add(new singleMarkDataTable(ds.Tables["singleMark"]));
        }
        if ((ds.Tables["panelDefinition"] != null)) {
            this.Tables.Add(new panelDefinitionDataTable(ds.Tables["panelDefinition"]));
        }
        this.DataSetName = ds.DataSetName;
        this.Prefix = ds.Prefix;
        this.Namespace = ds.Namespace;
        this.Locale = ds.Locale;
        this.CaseSensitive = ds.CaseSensitive;
        this.EnforceConstraints = ds.EnforceConstraints;
        this.Merge(ds, false, global::System.Data.MissingSchemaAction.Add);
        this.InitVars();
    }

    protected override global::System.Xml.Schema.XmlSchema GetSchemaSerializable() {
        global::System.IO.MemoryStream stream = new global::System.IO.MemoryStream();
        this.WriteXmlSchema(new global::System.Xml.XmlTextWriter(stream, null));
        stream.Position = 0;
        return global::System.Xml.Schema.XmlSchema.Read(new global::System.Xml.XmlTextReader(stream), null);
    }
    
    internal void InitVars() {
        this.tablematerialListImport = ((materialListImportDataTable)(this.Tables["MaterialListImport"]));
        if ((this.tablematerialListImport != null)) {
            this.tablematerialListImport.InitVars();
        }
        this.tablematerialList = ((materialListDataTable)(this.Tables["materialList"]));
        if ((this.tablematerialList != null)) {
            this.tablematerialList.InitVars();
        }
        this.tablematerialListHeader = ((materialListHeaderDataTable)(this.Tables["materialListHeader"]));
        if ((this.tablematerialListHeader != null)) {
            this.tablematerialListHeader.InitVars();
        }
        this.tablematerialListDetail = ((materialListDetailDataTable)(this.Tables["materialListDetail"]));
        if ((this.tablematerialListDetail != null)) {
            this.tablematerialListDetail.InitVars();
        }
        this.tableproductDetail = ((productDetailDataTable)(this.Tables["productDetail"]));
        if ((this.tableproductDetail != null)) {
            this.tableproductDetail.InitVars();
        }
        this.tablelengthDetail = ((lengthDetailDataTable)(this.Tables["lengthDetail"]));
        if ((this.tablelengthDetail != null)) {
            this.tablelengthDetail.InitVars();
        }
        this.tablecuttingOperations = ((cuttingOperationsDataTable)(this.Tables["cuttingOperations"]));
        if ((this.tablecuttingOperations != null)) {
            this.tablecuttingOperations.InitVars();
        }
        this.tableleftEndCut = ((leftEndCutDataTable)(this.Tables["leftEndCut"]));
        if ((this.tableleftEndCut != null)) {
            this.tableleftEndCut.InitVars();
        }
        this.tablerightEndCut = ((rightEndCutDataTable)(this.Tables["rightEndCut"]));
        if ((this.tablerightEndCut != null)) {
            this.tablerightEndCut.InitVars();
        }
        this.tablerectangularCut = ((rectangularCutDataTable)(this.Tables["rectangularCut"]));
        if ((this.tablerectangularCut != null)) {
            this.tablerectangularCut.InitVars();
        }
        this.tableroundCut = ((roundCutDataTable)(this.Tables["roundCut"]));
        if ((this.tableroundCut != null)) {
            this.tableroundCut.InitVars();
        }
        this.tableovalCut = ((ovalCutDataTable)(this.Tables["ovalCut"]));
        if ((this.tableovalCut != null)) {
            this.tableovalCut.InitVars();
        }
        this.tablemarkingOperations = ((markingOperationsDataTable)(this.Tables["markingOperations"]));
        if ((this.tablemarkingOperations != null)) {
            this.tablemarkingOperations.InitVars();
        }
        this.tableaccessoryLabel = ((accessoryLabelDataTable)(this.Tables["accessoryLabel"]));
        if ((this.tableaccessoryLabel != null)) {
            this.tableaccessoryLabel.InitVars();
        }
        this.tabledoubleMark = ((doubleMarkDataTable)(this.Tables["doubleMark"]));
        if ((this.tabledoubleMark != null)) {
            this.tabledoubleMark.InitVars();
        }
        this.tableholeLabel = ((holeLabelDataTable)(this.Tables["holeLabel"]));
        if ((this.tableholeLabel != null)) {
            this.tableholeLabel.InitVars();
        }
        this.tableintersectLabel = ((intersectLabelDataTable)(this.Tables["intersectLabel"]));
        if ((this.tableintersectLabel != null)) {
            this.tableintersectLabel.InitVars();
        }
        this.tablesingleMark = ((singleMarkDataTable)(this.Tables["singleMark"]));
        if ((this.tablesingleMark != null)) {
            this.tablesingleMark.InitVars();
        }
        this.tablepanelDefinition = ((panelDefinitionDataTable)(this.Tables["panelDefinition"]));
        if ((this.tablepanelDefinition != null)) {
            this.tablepanelDefinition.InitVars();
        }
        this.relationcuttingOperations_leftEndCut = this.Relations["cuttingOperations_leftEndCut"];
        this.relationcuttingOperations_rightEndCut = this.Relations["cuttingOperations_rightEndCut"];
        this.relationcuttingOperations_rectangularCut = this.Relations["cuttingOperations_rectangularCut"];
        this.relationcuttingOperations_roundCut = this.Relations["cuttingOperations_roundCut"];
        this.relationcuttingOperations_ovalCut = this.Relations["cuttingOperations_ovalCut"];
        this.relationmarkingOperations_accessoryLabel = this.Relations["markingOperations_accessoryLabel"];
        this.relationmarkingOperations_doubleMark = this.Relations["markingOperations_doubleMark"];
        this.relationmarkingOperations_holeLabel = this.Relations["markingOperations_holeLabel"];
        this.relationmarkingOperations_intersectLabel = this.Relations["markingOperations_intersectLabel"];
        this.relationmarkingOperations_singleMark = this.Relations["markingOperations_singleMark"];
        this.relationmaterialListDetail_productDetail = this.Relations["materialListDetail_productDetail"];
        this.relationmaterialListDetail_lengthDetail = this.Relations["materialListDetail_lengthDetail"];
        this.relationmaterialListDetail_cuttingOperations = this.Relations["materialListDetail_cuttingOperations"];
        this.relationmaterialListDetail_markingOperations = this.Relations["materialListDetail_markingOperations"];
        this.relationmaterialList_materialListHeader = this.Relations["materialList_materialListHeader"];
        this.relationmaterialList_materialListDetail = this.Relations["materialList_materialListDetail"];
        this.relationmaterialListImport_materialList = this.Relations["MaterialListImport_materialList"];
        this.relationmaterialListImport_panelDefinition = this.Relations["MaterialListImport_panelDefinition"];
    }
}

#pragma warning restore 1591
