/* Stand-in for the two Windows functions that ClasNet declares from urlmon and Wininet.dll,
 * which do not exist here. Built by ClasMirevik.vbproj into liburlmon.so; Mono finds it through
 * the <dllmap> entries in ClasMirevik.dll.config. The download goes through libcurl. */
#include <stdio.h>
#include <curl/curl.h>

/* Downloads szURL to szFileName; 0 (S_OK) on success, non-zero on failure such as an HTTP error. */
int URLDownloadToFileA(int pCaller, const char *szURL, const char *szFileName, int dwReserved, int lpfnCB)
{
    CURL *curl = curl_easy_init();
    if (curl == NULL) return 1;
    FILE *file = fopen(szFileName, "wb");
    if (file == NULL) { curl_easy_cleanup(curl); return 1; }
    curl_easy_setopt(curl, CURLOPT_URL, szURL);
    curl_easy_setopt(curl, CURLOPT_WRITEDATA, file);
    curl_easy_setopt(curl, CURLOPT_FOLLOWLOCATION, 1L);
    curl_easy_setopt(curl, CURLOPT_FAILONERROR, 1L);
    CURLcode result = curl_easy_perform(curl);
    fclose(file);
    curl_easy_cleanup(curl);
    if (result != CURLE_OK) remove(szFileName);
    return result == CURLE_OK ? 0 : 1;
}

/* There is no URL cache here, so no entry is ever removed: FALSE. */
int DeleteUrlCacheEntryA(const char *lpszUrlName)
{
    return 0;
}
