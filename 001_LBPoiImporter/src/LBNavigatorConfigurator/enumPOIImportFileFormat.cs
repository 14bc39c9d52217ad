/*
 * Names the two POI import file formats, numbered 0 and 1.
 */
namespace LBNavigatorConfigurator
{
    public enum enumPOIImportFileFormat
    {
        GiX2 = 0, Valnevex = 1
    }
}
