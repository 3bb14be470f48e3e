/*
 * Stand-in for the profile functions of Windows' KERNEL32.DLL (GetPrivateProfileString,
 * WritePrivateProfileString), so that the Declare lines of src/basAPI.vb bind under Mono.
 * Mapped by the <dllmap> in src/App.config. Strings arrive as UTF-8; "\" in a path counts
 * as a path separator. Section and key names match without regard to case.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

#define LINE_MAX_LEN 4096

static void to_unix_path(const char *src, char *dst, size_t size)
{
    size_t i;
    for (i = 0; src[i] != '\0' && i + 1 < size; i++)
        dst[i] = (src[i] == '\\') ? '/' : src[i];
    dst[i] = '\0';
}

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

/* The section name of a "[name]" line, or NULL for any other line. */
static char *section_of(char *line)
{
    char *s = trim(line), *close;
    if (*s != '[' || (close = strchr(s, ']')) == NULL)
        return NULL;
    *close = '\0';
    return trim(s + 1);
}

/* Splits a "key=value" line; returns the key, or NULL when there is no "=". */
static char *key_of(char *line, char **value)
{
    char *eq = strchr(line, '=');
    if (eq == NULL)
        return NULL;
    *eq = '\0';
    *value = trim(eq + 1);
    return trim(line);
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *buffer, int size, const char *file)
{
    char path[LINE_MAX_LEN], line[LINE_MAX_LEN], copy[LINE_MAX_LEN];
    const char *found = def ? def : "";
    char value[LINE_MAX_LEN] = "";
    int in_section = 0, n;
    FILE *fp;

    if (buffer == NULL || size <= 0)
        return 0;
    to_unix_path(file, path, sizeof path);
    fp = fopen(path, "r");
    if (fp != NULL) {
        while (fgets(line, sizeof line, fp) != NULL) {
            char *name, *val;
            line[strcspn(line, "\r\n")] = '\0';
            strcpy(copy, line);
            if ((name = section_of(copy)) != NULL) {
                in_section = strcasecmp(name, section) == 0;
            } else if (in_section && (name = key_of(line, &val)) != NULL && strcasecmp(name, key) == 0) {
                memmove(value, val, strlen(val) + 1);
                found = value;
                break;
            }
        }
        fclose(fp);
    }
    n = (int)strlen(found);
    if (n > size - 1)
        n = size - 1;
    memmove(buffer, found, (size_t)n);
    buffer[n] = '\0';
    return n;
}

int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *file)
{
    char path[LINE_MAX_LEN], line[LINE_MAX_LEN], copy[LINE_MAX_LEN];
    char *out = NULL;
    size_t len = 0, cap = 0;
    int in_section = 0, seen_section = 0, done = 0;
    FILE *fp;

    to_unix_path(file, path, sizeof path);

#define APPEND(text) do { \
        size_t add = strlen(text); \
        if (len + add + 1 > cap) { cap = (len + add + 1) * 2; out = realloc(out, cap); if (!out) return 0; } \
        memcpy(out + len, text, add + 1); len += add; \
    } while (0)

    APPEND("");
    fp = fopen(path, "r");
    if (fp != NULL) {
        while (fgets(line, sizeof line, fp) != NULL) {
            char *name, *val;
            line[strcspn(line, "\r\n")] = '\0';
            strcpy(copy, line);
            if ((name = section_of(copy)) != NULL) {
                if (in_section && !done) {
                    /* the key was not in its section: add it at the section's end */
                    APPEND(key); APPEND("="); APPEND(value); APPEND("\r\n");
                    done = 1;
                }
                in_section = strcasecmp(name, section) == 0;
                seen_section |= in_section;
            } else if (in_section && !done && (name = key_of(copy, &val)) != NULL && strcasecmp(name, key) == 0) {
                APPEND(key); APPEND("="); APPEND(value); APPEND("\r\n");
                done = 1;
                continue;
            }
            APPEND(line); APPEND("\r\n");
        }
        fclose(fp);
    }
    if (!done) {
        if (!seen_section) {
            APPEND("["); APPEND(section); APPEND("]\r\n");
        }
        APPEND(key); APPEND("="); APPEND(value); APPEND("\r\n");
    }
#undef APPEND

    fp = fopen(path, "w");
    if (fp == NULL || fwrite(out, 1, len, fp) != len) {
        if (fp != NULL)
            fclose(fp);
        free(out);
        return 0;
    }
    free(out);
    return fclose(fp) == 0;
}
