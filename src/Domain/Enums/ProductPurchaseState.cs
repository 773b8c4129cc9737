namespace Domain.Enums
{
    public enum ProductPurchaseState
    {
        /// <summary>
        /// Initialization Value
        /// </summary>
        Null = 0,
        /// <summary>
        /// Billing is Not Supported
        /// </summary>
        NotSupported,
        /// <summary>
        /// Billing is not Connected
        /// </summary>
        NotConnected,
        /// <summary>
        /// Product Purchased
        /// </summary>
        Purchased,
        /// <summary>
        /// Product Not yet Purchased
        /// </summary>
        NotPurchased,
        /// <summary>
        /// An Error Occurred
        /// </summary>
        Error,
        /// <summary>
        /// Product Was Purchased before but now it is deleted by Billing System
        /// </summary>
        DeletedBySystem
    }
}
