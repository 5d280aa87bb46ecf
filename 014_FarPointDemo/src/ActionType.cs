namespace FarPoint.Demo
{
    /// <summary>
    /// What the order window is opened for: entering a new order, or editing one.
    /// </summary>
    public enum ActionType
    {
        Insert,
        Edit
    }
}
