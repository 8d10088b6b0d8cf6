/* A stand-in for CGIServer.dll: OnGetCGI sends an HTTP GET to ip:port with Basic credentials and
 * writes the reply body as UTF-16 into the caller's buffer. */
#define _GNU_SOURCE
#include <netdb.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <sys/time.h>
#include <unistd.h>

static void base64(const unsigned char *in, size_t n, char *out)
{
	const char *t = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/";
	for (size_t i = 0; i < n; i += 3) {
		unsigned v = in[i] << 16 | (i + 1 < n ? in[i + 1] << 8 : 0) | (i + 2 < n ? in[i + 2] : 0);
		*out++ = t[v >> 18];
		*out++ = t[v >> 12 & 63];
		*out++ = i + 1 < n ? t[v >> 6 & 63] : '=';
		*out++ = i + 2 < n ? t[v & 63] : '=';
	}
	*out = 0;
}

/* str is the address of nBufferSize UTF-16 characters. Returns the number of characters written
 * (the body's length, cut to nBufferSize); <= 0 when the camera cannot be reached or does not
 * answer 200. The body's bytes become one character each. */
int OnGetCGI(const char *strIP, int strPort, const char *strID, const char *strPwd, const char *cstrUrl,
	     int nBufferSize, int64_t str)
{
	char port[16], account[512], auth[700], *req, *resp = NULL;
	struct addrinfo hints = { .ai_family = AF_INET, .ai_socktype = SOCK_STREAM }, *ai;
	size_t len = 0, cap = 0;
	ssize_t n;
	int s, status = 0;
	snprintf(port, sizeof port, "%d", strPort);
	if (getaddrinfo(strIP, port, &hints, &ai))
		return -1;
	s = socket(ai->ai_family, ai->ai_socktype, 0);
	struct timeval tv = { 10, 0 };
	setsockopt(s, SOL_SOCKET, SO_RCVTIMEO, &tv, sizeof tv);
	setsockopt(s, SOL_SOCKET, SO_SNDTIMEO, &tv, sizeof tv);
	if (connect(s, ai->ai_addr, ai->ai_addrlen)) {
		freeaddrinfo(ai);
		close(s);
		return -1;
	}
	freeaddrinfo(ai);
	snprintf(account, sizeof account, "%s:%s", strID, strPwd);
	base64((const unsigned char *)account, strlen(account), auth);
	if (asprintf(&req, "GET %s HTTP/1.0\r\nHost: %s:%d\r\nAuthorization: Basic %s\r\nConnection: close\r\n\r\n",
		     cstrUrl, strIP, strPort, auth) < 0) {
		close(s);
		return -1;
	}
	n = send(s, req, strlen(req), MSG_NOSIGNAL);
	free(req);
	while (n > 0) {
		if (len + 4096 + 1 > cap)
			resp = realloc(resp, cap = cap * 2 + 8192);
		if ((n = recv(s, resp + len, cap - len - 1, 0)) > 0)
			len += n;
	}
	close(s);
	if (!resp)
		return -1;
	resp[len] = 0;
	char *body = strstr(resp, "\r\n\r\n");
	if (sscanf(resp, "HTTP/%*s %d", &status) != 1 || status != 200 || !body) {
		free(resp);
		return status ? 0 : -1;
	}
	body += 4;
	int count = 0;
	uint16_t *out = (uint16_t *)(intptr_t)str;
	for (; body < resp + len && count < nBufferSize; body++)
		out[count++] = (unsigned char)*body;
	free(resp);
	return count;
}
