/*
 * Stand-in for kernel32.dll, a Windows DLL that is not to be had here: the two INI functions that
 * WindowsApplication1 calls, GetPrivateProfileStringA and WritePrivateProfileStringA, doing the INI
 * work as Windows does. Sections and keys match whatever their case, values are trimmed, the default
 * is copied when a key is absent and the length copied is returned; a write replaces a value in
 * place or creates the file, section or key. Paths with backslashes are accepted.
 * Built as libkernel32.so beside the exe, where the dllmap in the program's App.config finds it.
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define MAX_LINES 4096
#define LINE_SIZE 1024

static void unix_path(const char *path, char *out, size_t size)
{
	size_t i;
	for (i = 0; path[i] && i + 1 < size; i++)
		out[i] = path[i] == '\\' ? '/' : path[i];
	out[i] = '\0';
}

/* Cuts the white space (and CR/LF) off both ends in place. */
static char *trim(char *s)
{
	char *end;
	while (isspace((unsigned char)*s))
		s++;
	end = s + strlen(s);
	while (end > s && isspace((unsigned char)end[-1]))
		*--end = '\0';
	return s;
}

/* 1 when the line is "[section]", -1 when it heads another section, 0 when it is no header. */
static int is_section(const char *line, const char *section)
{
	char buffer[LINE_SIZE];
	char *name, *close;
	strncpy(buffer, line, sizeof buffer - 1);
	buffer[sizeof buffer - 1] = '\0';
	name = trim(buffer);
	if (*name != '[' || !(close = strchr(name, ']')))
		return 0;
	*close = '\0';
	return strcasecmp(trim(name + 1), section) == 0 ? 1 : -1;
}

/* The value when the line is "key=value" for this key, else NULL. The line is cut up in place. */
static char *key_value(char *line, const char *key)
{
	char *equals = strchr(line, '=');
	if (!equals)
		return NULL;
	*equals = '\0';
	if (strcasecmp(trim(line), key) != 0)
		return NULL;
	return trim(equals + 1);
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *fallback,
	char *returned, int size, const char *file_name)
{
	char path[LINE_SIZE], line[LINE_SIZE];
	const char *value = fallback ? fallback : "";
	char *found = NULL;
	int in_section = 0, length;
	FILE *file;

	unix_path(file_name, path, sizeof path);
	if ((file = fopen(path, "r"))) {
		while (!found && fgets(line, sizeof line, file)) {
			int header = is_section(line, section);
			if (header)
				in_section = header == 1;
			else if (in_section)
				found = key_value(line, key);
		}
		fclose(file);
	}
	if (found)
		value = found;
	if (size <= 0)
		return 0;
	length = (int)strlen(value);
	if (length > size - 1)
		length = size - 1;
	memcpy(returned, value, length);
	returned[length] = '\0';
	return length;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *file_name)
{
	static char lines[MAX_LINES][LINE_SIZE];
	char path[LINE_SIZE], probe[LINE_SIZE];
	const char *eol = "\n";
	int count = 0, i, section_line = -1, last_in_section = -1, key_line = -1;
	FILE *file;

	unix_path(file_name, path, sizeof path);
	if ((file = fopen(path, "r"))) {
		while (count < MAX_LINES && fgets(lines[count], LINE_SIZE - 2, file))
			count++;
		fclose(file);
	}
	if (count > 0 && strstr(lines[0], "\r\n"))
		eol = "\r\n";

	for (i = 0; i < count && key_line < 0; i++) {
		int header = is_section(lines[i], section);
		if (header == 1)
			section_line = last_in_section = i;
		else if (header == -1 && section_line >= 0)
			break;
		else if (section_line >= 0 && !header) {
			strcpy(probe, lines[i]);
			if (key_value(probe, key))
				key_line = i;
			if (*trim(probe))
				last_in_section = i;
		}
	}

	if (key_line < 0 && count + 2 > MAX_LINES)
		return 0;
	if (key_line < 0) {
		key_line = section_line < 0 ? count : last_in_section + 1;
		if (key_line > 0 && !strchr(lines[key_line - 1], '\n'))
			strcat(lines[key_line - 1], eol);
		if (section_line < 0) {
			snprintf(lines[key_line++], LINE_SIZE, "[%s]%s", section, eol);
			count += 2;
		} else {
			memmove(lines[key_line + 1], lines[key_line], (size_t)(count - key_line) * LINE_SIZE);
			count++;
		}
	}
	snprintf(lines[key_line], LINE_SIZE, "%s=%s%s", key, value, eol);

	if (!(file = fopen(path, "w")))
		return 0;
	for (i = 0; i < count; i++)
		fputs(lines[i], file);
	fclose(file);
	return 1;
}
