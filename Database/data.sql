-- Rows the program needs to start and names by value: Administrator (password = user name), roles and permissions for every module, app version, lookups
INSERT INTO [AppVersion]([VerNum]) VALUES('1.0');
INSERT INTO [User]([UserID],[UserName],[Password],[IsActive],[DisplayName],[Initials]) VALUES(1,'Administrator','Administrator',1,'Administrator','ADM');
INSERT INTO [Role]([RoleID],[RoleName]) VALUES(1,'Guest'),(2,'Login'),(3,'Users'),(4,'Business Entities'),(5,'Job Manager'),(6,'Inventory'),(7,'Cut Optimizer'),(8,'Tracking');
INSERT INTO [AuthorizationType]([AuthorizationTypeID],[AuthorizationTypeName]) VALUES(1,'Module');
INSERT INTO [AuthorizationPermissionsMap]([RoleID],[AuthorizationTypeID],[AttributeName],[PropertyKey],[PropertyValue],[CRUDPermission]) VALUES(2,1,'LoginModule','Load','true','CRUD'),(3,1,'UsersModule','Load','true','CRUD'),(4,1,'BusinessEntityModule','Load','true','CRUD'),(5,1,'JobManagerModule','Load','true','CRUD'),(6,1,'InventoryModule','Load','true','CRUD'),(7,1,'CutOptimizerModule','Load','true','CRUD'),(8,1,'TrackingModule','Load','true','CRUD');
INSERT INTO [PermissionGroup]([PermissionGroupID],[PermissionGroupName],[PermissionGroupDescription],[UserID]) VALUES(1,'Administrators','Every module',1);
INSERT INTO [PermissionGroupRoleAssignment]([PermissionGroupID],[RoleID],[PermissionRead],[PermissionCreate],[PermissionUpdate],[PermissionDelete]) SELECT 1,[RoleID],1,1,1,1 FROM [Role] WHERE [RoleID]>1;
INSERT INTO [UserPermissionGroupAssignment]([UserID],[PermissionGroupID]) VALUES(1,1);
INSERT INTO [UserRoleAssignment]([UserID],[RoleID],[PermissionRead],[PermissionCreate],[PersmissionUpdate],[PermissionDelete]) SELECT 1,[RoleID],1,1,1,1 FROM [Role] WHERE [RoleID]>1;
INSERT INTO [ProjectGrouping]([Uid],[IsDelete],[CreationDateTime],[OwnerID],[LastModifiedTime],[IsMoveable],[IsRoot],[ImageIndex],[SelectedImageIndex],[ParentID],[ChildID],[Sort],[SName],[FullName],[Version]) VALUES(1,0,'2000-01-01 00:00:00.000',1,'2000-01-01 00:00:00.000',0,1,0,0,-1,0,0,'Root','Root',1);
INSERT INTO [ProjectGroupingSeq]([sequence],[DummyName]) VALUES(1,'x');
INSERT INTO [Status]([Status],[SortOrder]) VALUES('Open',1),('Closed',2),('Retired',3);
INSERT INTO [State]([State],[SortOrder]) VALUES('Init',1),('Batch',2);
INSERT INTO [OutfeedOptimization]([OutfeedOptimization],[SortOrder]) VALUES('None',1),('Pyramid By Unitsize',2),('External Sort By Unitsize',3),('External Sort By Bundle',4),('Deferred Pyramid',5),('Panels By Bundle',6);
INSERT INTO [UnitOfMeasure] VALUES('millimeter','Millimeter'),('inch','Inch'),('feet','Feet');
INSERT INTO [Precision] VALUES('1/16','Sixteenth of an inch');
INSERT INTO [CutType]([CutType],[SortOrder]) VALUES('RECT',1),('RND',2),('OVAL',3),('RE',4),('LE',5);
INSERT INTO [MarkType]([MarkType],[SortOrder]) VALUES('SM',1),('DM',2),('IL',3),('AL',4),('HL',5);
INSERT INTO [Location]([Location]) VALUES('Default'),('Infeed'),('Drops'),('Raw');
INSERT INTO [ProcessStatus]([ProcessStatusName]) VALUES('Not Started'),('Waiting'),('In Progress'),('Completed');
INSERT INTO [WorkflowJobGroup]([WorkflowJobGroupName]) VALUES('Floor'),('Wall'),('Roof'),('Whole House'),('Misc');
INSERT INTO [JobLocation]([JobLocationName]) VALUES('Basement'),('First Floor'),('Second Floor'),('Third Floor'),('Fourth Floor'),('Loose Lumber'),('Other'),('Steel'),('Stairs'),('Trusses'),('Misc');
INSERT INTO [WorkflowJobGroupToJobLocationAssignment]([WorkflowJobGroupID],[JobLocationID]) SELECT g.[WorkflowJobGroupID],l.[JobLocationID] FROM [WorkflowJobGroup] g,[JobLocation] l;
-- The processes that the code names: the Cutting group's Batch/Optimize and Cutting steps (MimeRia.Modules.CutOptimizer, MimeRia.Modules.CutOptimizer.Services), Cutting being process 4, on which the schedule's batch view hangs batches (MimeRia.Schedule)
INSERT INTO [ProcessGroup]([ProcessGroupID],[ProcessGroupName]) VALUES(1,'Design'),(2,'Cutting'),(3,'Production'),(4,'Shipping');
INSERT INTO [Process]([ProcessID],[ProcessName]) VALUES(1,'Design'),(2,'Batch/Optimize'),(3,'Assembly'),(4,'Cutting'),(5,'Delivery');
INSERT INTO [ProcessGroupToProcessAssignment]([ProcessGroupID],[ProcessID]) VALUES(1,1),(2,2),(2,4),(3,3),(4,5);
-- Product groupings and the products whose dimension and blocking-panel option the cut-config dialog edits by ID (MimeRia.Modules.CutConfig)
INSERT OR IGNORE INTO [ProductGrouping]([ProductGroupingID],[GroupingName],[IsCustom],[Dimension],[BlockingPanelOptions],[DefaultDimension],[DefaultBlockingPanelOptions]) VALUES(0,'Other',0,'Rectangle',0,'Rectangle',0),(100,'TJI Joist',0,'TJIJoist',0,'TJIJoist',0),(200,'Microllam LVL',0,'Rectangle',0,'Rectangle',0),(300,'Parallam PSL',0,'Rectangle',0,'Rectangle',0),(400,'TimberStrand LSL',0,'Rectangle',0,'Rectangle',0),(500,'TJ Rim',0,'Rectangle',0,'Rectangle',0);
INSERT OR IGNORE INTO [TJProduct]([ProductID],[ProductLabel],[Series],[ProductGroupingID]) VALUES(1011,'TJI Joist','TJI',100),(1074,'Microllam LVL','LVL',200),(1385,'Parallam PSL','PSL',300),(1371,'TimberStrand LSL','LSL',400),(1715,'TJ Rim','TJ Rim',500),(4001,'Other','Other',0);
-- The job types that the code names by value (Util.defaultWorkflowTypeName, Configs.DefaultJobType): Floor / Estimated Job Pack and, for every job group, Cut Only, each with a workflow of the seeded processes
INSERT INTO [WorkflowJobType]([WorkflowJobTypeID],[WorkflowJobTypeName]) VALUES(1,'Estimated Job Pack'),(2,'Cut Only');
INSERT INTO [Workflow]([WorkflowID],[WorkflowDescription]) VALUES(1,'Floor Estimated Job Pack');
INSERT INTO [Workflow]([WorkflowID],[WorkflowDescription]) SELECT 1+[WorkflowJobGroupID],[WorkflowJobGroupName]||' Cut Only' FROM [WorkflowJobGroup];
INSERT INTO [WorkflowJobGroupToWorkflowJobTypeAssignment]([WorkflowJobGroupID],[WorkflowJobTypeID],[WorkflowID]) SELECT [WorkflowJobGroupID],1,1 FROM [WorkflowJobGroup] WHERE [WorkflowJobGroupName]='Floor';
INSERT INTO [WorkflowJobGroupToWorkflowJobTypeAssignment]([WorkflowJobGroupID],[WorkflowJobTypeID],[WorkflowID]) SELECT [WorkflowJobGroupID],2,1+[WorkflowJobGroupID] FROM [WorkflowJobGroup];
INSERT INTO [ProcessToWorkflowAssignment]([WorkflowID],[StartingProcessStatusID],[ProcessGroupToProcessAssignmentID],[ProcessDuration],[IsActive]) SELECT 1,1,[ProcessGroupToProcessAssignmentID],1,1 FROM [ProcessGroupToProcessAssignment] ORDER BY [ProcessGroupToProcessAssignmentID];
INSERT INTO [ProcessToWorkflowAssignment]([WorkflowID],[StartingProcessStatusID],[ProcessGroupToProcessAssignmentID],[ProcessDuration],[IsActive]) SELECT w.[WorkflowID],1,a.[ProcessGroupToProcessAssignmentID],1,1 FROM [Workflow] w,[ProcessGroupToProcessAssignment] a WHERE w.[WorkflowID]>1 AND a.[ProcessID]=4;
-- The Cut Optimizer's operations (MimeRia.Modules.CutOptimizer, MimeRia.Modules.CutOptimizer.Services) for its role
INSERT INTO [AuthorizationPermissionsMap]([RoleID],[AuthorizationTypeID],[AttributeName],[PropertyKey],[PropertyValue],[CRUDPermission]) VALUES(7,1,'CutOptimizerModule','NewBatch','true','CRUD'),(7,1,'CutOptimizerModule','RenameBatch','true','CRUD'),(5,1,'JobManagerModule','EditToolItem','true','CRUD'),(6,1,'InventoryModule','EditToolBar','true','CRUD');
-- Floor / Estimated Job Pack's processes follow one another in the order of their steps
INSERT INTO [ProcessToProcessAssignment]([PredecessorProcessID],[SuccessorProcessID],[IsActive]) SELECT a.[ProcessToWorkflowAssignmentID],b.[ProcessToWorkflowAssignmentID],1 FROM [ProcessToWorkflowAssignment] a JOIN [ProcessToWorkflowAssignment] b ON b.[WorkflowID]=a.[WorkflowID] AND b.[ProcessToWorkflowAssignmentID]=a.[ProcessToWorkflowAssignmentID]+1 WHERE a.[WorkflowID]=1;
-- Each seeded product is its own root product, as the inventory lookup (Inventory.GetProductInfo) expects
UPDATE [TJProduct] SET [RootProductID]=[ProductID] WHERE [RootProductID] IS NULL;
-- The joist's depth and width in inches, which the design checks of holes and end cuts read (MimeRia.Modules.Design)
UPDATE [TJProduct] SET [ProductDepth]=11.875,[Width]=1.75 WHERE [ProductID]=1011;
-- The other seeded products' depth and width in inches, which the optimiser writes into each piece (MimeRia.Infrastructure.CutServices)
UPDATE [TJProduct] SET [ProductDepth]=11.875,[Width]=CASE [ProductID] WHEN 1385 THEN 3.5 WHEN 1715 THEN 1.25 ELSE 1.75 END WHERE [ProductDepth] IS NULL;
