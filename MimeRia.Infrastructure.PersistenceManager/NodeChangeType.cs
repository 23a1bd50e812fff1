/// <summary>
/// Three kinds of change a node can have, stored as the int values 0 to 2.
/// </summary>
public enum NodeChangeType : int
{
    Moved = 0,
    Deleted = 1,
    Unchanged = 2,
}
