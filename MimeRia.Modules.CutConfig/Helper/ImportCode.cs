namespace MimeRia.Modules.CutConfig.Helper
{
    /// <summary>
    /// FAIL is 0, so an unset code reads as failure. SUCCESS is 2 and sits among failure codes, so
    /// test it by equality, not by order.
    /// </summary>
    public enum ImportCode
    {
        /// <summary>
        /// Fail: Import fail.
        /// </summary>
        FAIL,
        /// <summary>
        /// Incompatible: Import file is not compatible.
        /// </summary>
        INCOMPATIBLE,
        /// <summary>
        /// Success: Import successful.
        /// </summary>
        SUCCESS,
        /// <summary>
        /// Abort: Import aborted by user.
        /// </summary>
        ABORT,
        /// <summary>
        /// InsufficientPermission: Import failed due to insufficient permissions.
        /// </summary>
        INSUFFICIENTPERMISSION,
        /// <summary>
        /// InvalidFormat: Import failed due to invalid format.
        /// </summary>
        INVALIDFORMAT,
        /// <summary>
        /// IOError: Import failed due to input/output file problems.
        /// </summary>
        IOERROR
    }
}
