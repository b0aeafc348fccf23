/*
 * Declares enumerations for button layouts, image file formats, hashing modes, error results and
 * the pressed button, with every member given an explicit integer value.
 */
namespace eSign3 
{
	using System;
	using System.Runtime.InteropServices;

	public enum ButtonStyle
	{
		BT_OK = 0,
		BT_OK_CLEAR = 1,
		BT_OK_CANCEL = 2,
		BT_OK_CANCEL_CLEAR = 3,
		BT_NONE = 4,
	}

	public enum BUTTON_TYPE_EX
    {
		BT_One_Left = 0,
		BT_One_Right = 1,
		BT_One_Center = 2,
		BT_Two_Left = 3,
		BT_Two_Right = 4,
		BT_Two_Center = 5,
		BT_Three = 6,
	}

	public enum FILETYPE
	{
		BMP = 0,
		JPEG = 1,
		GIF = 2,
	}

	/// <summary>
	/// The Guid attribute gives this enumeration a fixed identifier when it is exposed through COM.
	/// </summary>
	[Guid("E83983E6-8D03-4897-909B-992630F2386F")]
	public enum HASHINGTYPE
	{
		None = 0,
		Standard = 1,
		Custom = 2,
	}

	public enum ERROR_TYPE
    {
		eSign_NO_ERROR = 0,
		eSign_REQ_FILE_NOTFOUND = 1,
		eSign_USER_STG_NOT_INITIALIZED = 2,
		eSign_INVALID_SIGNATURE_DATA = 3,
		eSign_UNABLE_TO_SAVE_SGC = 4,
		eSign_USER_CANCELLED_OPERATION = 5,
		eSign_UNKNOWN_ERROR = 6,
	}

	public enum ButtonPressed
	{
		BT_PRESSED_OK = 1,
		BT_PRESSED_CANCEL = 2,
	}
}
