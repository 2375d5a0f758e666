# DendroTools: Regression Modeling, prewhitening.
# Each flagged series is replaced by the residuals of an autoregressive model AR(p), p from 0 to
# 5 chosen by minimum AICc (arcriterion 1) or BIC (arcriterion 2), fitted by maximum likelihood
# over its prewhitening years: the predictand (column 2) when ardep is 1, each predictor
# (columns 3 on) when arind is 1.  Residuals are -99 where a value they need is missing.
# Reads Regression_RData.txt (Year, predictand, predictors; -99 missing); writes
# Regression_ROutAR.txt (per whitened series: column, order, mean, coefficients, a closing "-")
# and Regression_ROutARData.txt (two header lines, the column names, then the data).
# Dendro Tools replaces lines 10 to 16 with the choices made on the form.
ardep<-1
depstartyear<-1901
dependyear<-2000
arind<-1
indstartyear<-1901
indendyear<-2000
arcriterion<-1
options(digits=15)
dat<-read.table("Regression_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
dat[dat==-99]<-NA
years<-dat[,1]
columns<-c(if (ardep==1) 2,if (arind==1) 3:ncol(dat))
out<-file("Regression_ROutAR.txt","w")
writeLines(c("Autoregressive Models",""),out)
for (v in columns) {
  if (v==2) span<-c(depstartyear,dependyear) else span<-c(indstartyear,indendyear)
  x<-dat[years>=span[1] & years<=span[2],v]
  x<-x[!is.na(x)]
  best<-NULL
  for (p in 0:5) {
    fit<-tryCatch(arima(x,order=c(p,0,0),method="ML"),error=function(e) NULL)
    if (is.null(fit)) next
    k<-p+2
    score<-if (arcriterion==1) -2*fit$loglik+2*k+2*k*(k+1)/(length(x)-k-1) else -2*fit$loglik+k*log(length(x))
    if (is.null(best) || score<best$score) best<-list(p=p,fit=fit,score=score)
  }
  phi<-coef(best$fit)[seq_len(best$p)]
  mu<-coef(best$fit)[["intercept"]]
  cat(c(v,best$p,mu,phi),"-",sep="\n",file=out)
  series<-dat[,v]-mu
  white<-rep(NA,length(series))
  for (t in seq_along(series)) if (t>best$p) white[t]<-series[t]-sum(phi*series[t-seq_len(best$p)])
  dat[,v]<-white
}
close(out)
dat[is.na(dat)]<--99
out<-file("Regression_ROutARData.txt","w")
writeLines(c("Whitened Data",""),out)
write.table(dat,out,sep="\t",quote=FALSE,row.names=FALSE)
close(out)
