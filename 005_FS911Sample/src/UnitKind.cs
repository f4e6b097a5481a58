namespace FS_911Sample
{
    /// <summary>
    /// The unit of a move, speed or status command, in the order of the unit list in FStages (Unit 0..4): pulse, nm, µm, mm, degree.
    /// </summary>
    public enum UnitKind
    {
        UnitPulse,
        UnitNanometer,
        UnitMicrometer,
        UnitMillimeter,
        UnitDegree
    }
}
