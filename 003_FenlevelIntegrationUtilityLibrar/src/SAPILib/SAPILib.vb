' Declares local copies of COM enums from the SAPILib type library. Each TypeIdentifier attribute
' pairs the library GUID with the original type name, which the CLR uses for type equivalence with
' same-identity types in other assemblies. The numeric values must match the COM library's, since
' they cross interop as plain integers.
Option Strict On
Option Explicit On

Imports Fenlevel.Integration.Utility.Library.v4
Imports System
Imports System.Runtime.InteropServices

Namespace Global.SAPILib
<TypeIdentifier("685c9055-ebae-4713-94f4-4b2d28c90b9e", "SAPILib.SAPI_ENUM_DEPENDENCY_MODE")>
Public Enum SAPI_ENUM_DEPENDENCY_MODE
    SAPI_ENUM_DEPENDENCY_MODE_NONE = 0
    SAPI_ENUM_DEPENDENCY_MODE_DEPENDENT = 1
    SAPI_ENUM_DEPENDENCY_MODE_INDEPENDENT = 2
End Enum
<TypeIdentifier("685c9055-ebae-4713-94f4-4b2d28c90b9e", "SAPILib.SAPI_ENUM_EXTENDED_TIME_FORMAT")>
Public Enum SAPI_ENUM_EXTENDED_TIME_FORMAT
    SAPI_ENUM_EXTENDED_TIME_FORMAT_NONE = 0
    SAPI_ENUM_EXTENDED_TIME_FORMAT_GMT = 1
    SAPI_ENUM_EXTENDED_TIME_FORMAT_SYSTEM = 2
End Enum
<TypeIdentifier("685c9055-ebae-4713-94f4-4b2d28c90b9e", "SAPILib.SAPI_ENUM_FILE_TYPE")>
Public Enum SAPI_ENUM_FILE_TYPE
    SAPI_ENUM_FILE_NONE = 0
    SAPI_ENUM_FILE_WORD = 1
    SAPI_ENUM_FILE_ADOBE = 2
    SAPI_ENUM_FILE_TIFF = 3
    SAPI_ENUM_FILE_DETACHED = 4
    SAPI_ENUM_FILE_P7M = 5
    SAPI_ENUM_FILE_XML = 6
    SAPI_ENUM_FILE_OFFICE_XML_PACKAGE = 7
    SAPI_ENUM_FILE_INFOPATH_XML_FORM = 8
End Enum
<TypeIdentifier("685c9055-ebae-4713-94f4-4b2d28c90b9e", "SAPILib.SAPI_ENUM_GR_IMG_SELECT_MODE")>
Public Enum SAPI_ENUM_GR_IMG_SELECT_MODE
    SAPI_ENUM_GR_IMG_SEL_MODE_SELECT = 0
    SAPI_ENUM_GR_IMG_SEL_MODE_VIEW_USER = 1
    SAPI_ENUM_GR_IMG_SEL_MODE_VIEW_KIOSK = 2
    SAPI_ENUM_GR_IMG_SEL_MODE_VOLATILE = 3
End Enum
<TypeIdentifier("685c9055-ebae-4713-94f4-4b2d28c90b9e", "SAPILib.SAPI_ENUM_SIGNATURE_TYPE")>
Public Enum SAPI_ENUM_SIGNATURE_TYPE
    SAPI_ENUM_SIGNATURE_NONE = 0
    SAPI_ENUM_SIGNATURE_DIGITAL = 1
    SAPI_ENUM_SIGNATURE_E_HASH = 2
End Enum
End Namespace
