/* A stand-in for IPFinderDLL.dll: ScanIP finds the camera stand-ins on this machine and writes
 * them to "<My Documents>/UltraView Pro/ipfinder.txt" ($HOME is My Documents under Mono) as
 * <count>^.^y<ip>*_*<mac>*_*<model>*_*<name>*_*<httpport>^.^y... */
#include <arpa/inet.h>
#include <netinet/in.h>
#include <poll.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <unistd.h>

#define DISCOVERY_PORT 19450 /* the same number is in stubs/camera/camera.c */

static int by_port(const void *a, const void *b)
{
	const char *pa = strrchr(a, '*'), *pb = strrchr(b, '*');
	return atoi(pa ? pa + 1 : "0") - atoi(pb ? pb + 1 : "0");
}

/* The four arguments are the caller's (empty) strings; they are left as they are. Every camera
 * stand-in answers a "DISCOVER" datagram sent to the loopback broadcast address with its record;
 * answers are collected until none arrives for half a second. Returns 1, 0 if the file cannot be
 * written. */
int ScanIP(char *strIP, char *strMac, char *strModelName, char *strName)
{
	static char rec[64][512];
	int n = 0, one = 1, s = socket(AF_INET, SOCK_DGRAM, 0);
	struct sockaddr_in a = { .sin_family = AF_INET }, b = { .sin_family = AF_INET, .sin_port = htons(DISCOVERY_PORT) };
	inet_pton(AF_INET, "127.0.0.1", &a.sin_addr);
	inet_pton(AF_INET, "127.255.255.255", &b.sin_addr);
	setsockopt(s, SOL_SOCKET, SO_BROADCAST, &one, sizeof one);
	if (bind(s, (struct sockaddr *)&a, sizeof a) || sendto(s, "DISCOVER", 8, 0, (struct sockaddr *)&b, sizeof b) != 8) {
		close(s);
		return 0;
	}
	struct pollfd p = { s, POLLIN, 0 };
	while (n < 64 && poll(&p, 1, 500) > 0) {
		ssize_t len = recv(s, rec[n], sizeof rec[n] - 1, 0);
		if (len > 0)
			rec[n++][len] = 0;
	}
	close(s);
	qsort(rec, n, sizeof rec[0], by_port);
	char path[4096];
	snprintf(path, sizeof path, "%s/UltraView Pro/ipfinder.txt", getenv("HOME") ? getenv("HOME") : ".");
	FILE *f = fopen(path, "w");
	if (!f)
		return 0;
	fprintf(f, "%d^.^y", n);
	for (int i = 0; i < n; i++)
		fprintf(f, "%s^.^y", rec[i]);
	fclose(f);
	return 1;
}
