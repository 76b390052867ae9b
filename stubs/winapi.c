/*
 * Stand-in for the Windows calls that Linux lacks, loaded into the program with LD_PRELOAD:
 * - KERNEL32's INI-file functions that PrivateProfile.vb declares, on 8-bit strings;
 * - the modem-line requests that Mono's SerialPort makes and a pseudo-terminal refuses.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/ioctl.h>

/* A backslash in a file name is a folder separator, as on Windows. */
static char *unix_path(const char *file)
{
    char *path = strdup(file), *p;
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    return path;
}

/* The whole file as a string, or an empty one where there is no file. */
static char *read_file(const char *file)
{
    char *path = unix_path(file), *text;
    FILE *f = fopen(path, "rb");
    long size = 0;
    free(path);
    if (f && fseek(f, 0, SEEK_END) == 0)
        size = ftell(f);
    text = calloc(size + 1, 1);
    if (f) {
        rewind(f);
        size = fread(text, 1, size, f);
        text[size] = '\0';
        fclose(f);
    }
    return text;
}

static size_t line_length(const char *line)
{
    size_t n = strcspn(line, "\n");
    return (n > 0 && line[n - 1] == '\r') ? n - 1 : n;
}

static const char *next_line(const char *line)
{
    const char *end = strchr(line, '\n');
    return end ? end + 1 : line + strlen(line);
}

/* Is line the header of a section, and of this one where name is not NULL? */
static int is_header(const char *line, const char *name)
{
    size_t n = line_length(line);
    if (n < 2 || line[0] != '[' || line[n - 1] != ']')
        return 0;
    return name == NULL || (n - 2 == strlen(name) && strncmp(line + 1, name, n - 2) == 0);
}

/*
 * Looks for key in section. *section_end is set to where the section's lines end (the end of the
 * text where there is no such section, and *found_section is then 0). Returns the key's line, or NULL.
 */
static const char *find_key(const char *text, const char *section, const char *key,
                            int *found_section, const char **section_end)
{
    const char *line = text, *key_line = NULL;
    size_t key_len = strlen(key);
    *found_section = 0;
    while (*line && !is_header(line, section))
        line = next_line(line);
    if (*line) {
        *found_section = 1;
        for (line = next_line(line); *line && !is_header(line, NULL); line = next_line(line))
            if (!key_line && strncmp(line, key, key_len) == 0 && line[key_len] == '=')
                key_line = line;
    }
    *section_end = line;
    return key_line;
}

/* The value of key in section, as a new string, or NULL where there is none. */
static char *get_value(const char *section, const char *key, const char *file)
{
    char *text = read_file(file), *value = NULL;
    const char *end, *line;
    int found_section;
    line = find_key(text, section, key, &found_section, &end);
    if (line) {
        line += strlen(key) + 1;
        value = strndup(line, line_length(line));
    }
    free(text);
    return value;
}

unsigned int GetPrivateProfileString(const char *section, const char *key, const char *def,
                                     char *buffer, unsigned int size, const char *file)
{
    char *value = get_value(section, key, file);
    const char *from = value ? value : (def ? def : "");
    size_t n = strlen(from);
    if (size == 0) {
        free(value);
        return 0;
    }
    if (n > size - 1)
        n = size - 1;
    memcpy(buffer, from, n);
    buffer[n] = '\0';
    free(value);
    return (unsigned int)n;
}

unsigned int GetPrivateProfileInt(const char *section, const char *key, int def, const char *file)
{
    char *value = get_value(section, key, file);
    int result = value ? (int)strtol(value, NULL, 10) : def;
    free(value);
    return (unsigned int)result;
}

int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *file)
{
    char *text = read_file(file), *path = unix_path(file);
    const char *end, *line;
    int found_section, ok;
    FILE *f;
    line = find_key(text, section, key, &found_section, &end);
    f = fopen(path, "wb");
    free(path);
    if (!f) {
        free(text);
        return 0;
    }
    if (line) {
        /* Replace the value of the key's line. */
        fwrite(text, 1, line - text, f);
        fprintf(f, "%s=%s", key, value);
        fputs(line + line_length(line), f);
    } else {
        /* Add the key at the end of its section, or a new section at the end of the file. */
        fwrite(text, 1, end - text, f);
        if (end > text && end[-1] != '\n')
            fputs("\n", f);
        if (!found_section)
            fprintf(f, "[%s]\n", section);
        fprintf(f, "%s=%s\n", key, value);
        fputs(end, f);
    }
    ok = fclose(f) == 0;
    free(text);
    return ok;
}

/* Where the terminal refuses a modem-line request, the lines are kept here instead. */
int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    static int lines;
    int result;
    void *arg;
    va_list args;
    va_start(args, request);
    arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY) {
        switch (request) {
        case TIOCMGET: *(int *)arg = lines; return 0;
        case TIOCMSET: lines = *(int *)arg; return 0;
        case TIOCMBIS: lines |= *(int *)arg; return 0;
        case TIOCMBIC: lines &= ~*(int *)arg; return 0;
        }
    }
    return result;
}
