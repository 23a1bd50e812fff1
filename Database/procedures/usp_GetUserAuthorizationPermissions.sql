-- Policy rows (module permissions) of the active user named @UserID through his roles and permission groups; called by MimeRia.Infrastructure.Module bribeLioSecurityManager.GetAuthzMap at login
SELECT DISTINCT m.[AttributeName],r.[RoleName] AS [Roles],m.[PropertyKey],m.[PropertyValue],m.[CRUDPermission] AS [PermissionLevel]
FROM [User] u JOIN (SELECT [UserID],[RoleID] FROM [UserRoleAssignment] WHERE [PermissionRead]+[PermissionCreate]+[PersmissionUpdate]+[PermissionDelete]>0
 UNION SELECT g.[UserID],a.[RoleID] FROM [UserPermissionGroupAssignment] g JOIN [PermissionGroupRoleAssignment] a ON a.[PermissionGroupID]=g.[PermissionGroupID] WHERE a.[PermissionRead]+a.[PermissionCreate]+a.[PermissionUpdate]+a.[PermissionDelete]>0) x ON x.[UserID]=u.[UserID]
JOIN [Role] r ON r.[RoleID]=x.[RoleID] JOIN [AuthorizationPermissionsMap] m ON m.[RoleID]=r.[RoleID]
WHERE u.[UserName]=@UserID AND u.[IsActive]=1 ORDER BY m.[AttributeName];
