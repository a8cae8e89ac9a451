/// <summary>
/// Rewrites a string character by character using XORs that depend on each character's position,
/// then returns the interned result.
/// </summary>
public class StringTransform {

	public StringTransform() {
	}


	public static string Transform(string input) {
		int length = input.Length;
		char[] chars = new char[length];
		for (int index = 0; index < chars.Length; index++) {
			char current = input[index];
			// Subtraction binds before XOR, so for a length of 3, index 0 XORs the low byte with
			// 3.
			byte low = (byte)(current ^ length - index);
			byte high = (byte)(current >> 8 ^ index);
			chars[index] = (char)(high << 8 | low);
		}

		string result = new string(chars);
		return string.Intern(result);
	}
}
