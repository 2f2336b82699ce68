namespace C1.Win.Sizer
{
    /// <summary>
    /// How a C1Sizer places its child controls.
    /// </summary>
    public enum SizerAutoSizeMode
    {
        /// <summary>The children keep the bounds they are given.</summary>
        None,
        /// <summary>Each child is snapped to the grid cells it covers.</summary>
        Grid
    }
}
