namespace LBPoiImporter.Resources
{
    /// <summary>
    /// strongly typed resource class for looking up localized strings
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    internal class ResStrings
    {
        private static global::System.Resources.ResourceManager resourceMan;

        private static global::System.Globalization.CultureInfo resourceCulture;

        internal ResStrings()
        {
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (object.ReferenceEquals(resourceMan, null))
                {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("LBPoiImporter.Resources.ResStrings", typeof(ResStrings).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Globalization.CultureInfo Culture
        {
            get
            {
                return resourceCulture;
            }
            set
            {
                resourceCulture = value;
            }
        }

        internal static string ERROR_ARGUMENT
        {
            get { return ResourceManager.GetString("ERROR_ARGUMENT", resourceCulture); }
        }

        internal static string ERROR_CATEGORY_NOT_FOUND
        {
            get { return ResourceManager.GetString("ERROR_CATEGORY_NOT_FOUND", resourceCulture); }
        }

        internal static string ERROR_DIFFERENT_CATEGORYSET
        {
            get { return ResourceManager.GetString("ERROR_DIFFERENT_CATEGORYSET", resourceCulture); }
        }

        internal static string ERROR_FILE_EXIST
        {
            get { return ResourceManager.GetString("ERROR_FILE_EXIST", resourceCulture); }
        }

        internal static string ERROR_HEADER
        {
            get { return ResourceManager.GetString("ERROR_HEADER", resourceCulture); }
        }

        internal static string ERROR_NO_DATA_FOLDER
        {
            get { return ResourceManager.GetString("ERROR_NO_DATA_FOLDER", resourceCulture); }
        }

        internal static string ERROR_NO_IMPORT
        {
            get { return ResourceManager.GetString("ERROR_NO_IMPORT", resourceCulture); }
        }

        internal static string ERROR_NO_USERDATA_FOLDER
        {
            get { return ResourceManager.GetString("ERROR_NO_USERDATA_FOLDER", resourceCulture); }
        }

        internal static string ERROR_OPEN_FILE
        {
            get { return ResourceManager.GetString("ERROR_OPEN_FILE", resourceCulture); }
        }

        internal static string ERROR_OPEN_POIDB
        {
            get { return ResourceManager.GetString("ERROR_OPEN_POIDB", resourceCulture); }
        }

        internal static string ERROR_PARSE_HEADER
        {
            get { return ResourceManager.GetString("ERROR_PARSE_HEADER", resourceCulture); }
        }

        internal static string ERROR_PARSE_RECORD
        {
            get { return ResourceManager.GetString("ERROR_PARSE_RECORD", resourceCulture); }
        }

        internal static string MESSAGE_CATEGORY_ERROR
        {
            get { return ResourceManager.GetString("MESSAGE_CATEGORY_ERROR", resourceCulture); }
        }

        internal static string MESSAGE_END
        {
            get { return ResourceManager.GetString("MESSAGE_END", resourceCulture); }
        }

        internal static string MESSAGE_ERROR_COUNT
        {
            get { return ResourceManager.GetString("MESSAGE_ERROR_COUNT", resourceCulture); }
        }

        internal static string MESSAGE_ERRORS
        {
            get { return ResourceManager.GetString("MESSAGE_ERRORS", resourceCulture); }
        }

        internal static string MESSAGE_EXCEPTION
        {
            get { return ResourceManager.GetString("MESSAGE_EXCEPTION", resourceCulture); }
        }

        internal static string MESSAGE_HEADER
        {
            get { return ResourceManager.GetString("MESSAGE_HEADER", resourceCulture); }
        }

        internal static string MESSAGE_IN_FILE
        {
            get { return ResourceManager.GetString("MESSAGE_IN_FILE", resourceCulture); }
        }

        internal static string MESSAGE_RECORDS_TO_PROCESS
        {
            get { return ResourceManager.GetString("MESSAGE_RECORDS_TO_PROCESS", resourceCulture); }
        }

        internal static string MESSAGE_START
        {
            get { return ResourceManager.GetString("MESSAGE_START", resourceCulture); }
        }

        internal static string MESSAGE_SUCCESS
        {
            get { return ResourceManager.GetString("MESSAGE_SUCCESS", resourceCulture); }
        }

        internal static string MESSAGE_USAGE
        {
            get { return ResourceManager.GetString("MESSAGE_USAGE", resourceCulture); }
        }
    }
}
