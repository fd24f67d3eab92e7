namespace Dramelio.Data.Enums
{
    // Imported by GABaseExtenstion.cs; the data layer's enums stand in Dramelio.Data
    // (GADataType), Dramelio.Data.Search and Dramelio.Data.Tools.
}
